Partial Class dsVelleTra

    ''' <summary>
    ''' Copies the table-level properties of a table read from XML into a typed table.
    ''' </summary>
    Private Shared Sub CopyTableProperties(ByVal source As Global.System.Data.DataTable, ByVal target As Global.System.Data.DataTable)
        target.TableName = source.TableName
        ' The source must belong to a DataSet, since each of these three checks reads its
        ' settings; a value equal to the DataSet's is left for the target to pick up from its own
        ' DataSet.
        If source.CaseSensitive <> source.DataSet.CaseSensitive Then target.CaseSensitive = source.CaseSensitive
        ' Locales are compared by their culture name strings rather than as objects.
        If source.Locale.ToString() <> source.DataSet.Locale.ToString() Then target.Locale = source.Locale
        If source.Namespace <> source.DataSet.Namespace Then target.Namespace = source.Namespace
        ' Prefix and MinimumCapacity are copied unconditionally.
        target.Prefix = source.Prefix
        target.MinimumCapacity = source.MinimumCapacity
    End Sub

    Partial Public Class RemarksDataTable
        ''' <summary>
        ''' Takes its name and table-level settings from a table read from XML.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            CopyTableProperties(table, Me)
        End Sub
    End Class

    Partial Public Class tblPalletReportDataTable
        ''' <summary>
        ''' Same table-level copy as the Remarks table.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            CopyTableProperties(table, Me)
        End Sub
    End Class

    Partial Public Class tblExceptionsDataTable
        ''' <summary>
        ''' Same table-level copy as the Remarks table.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            CopyTableProperties(table, Me)
        End Sub
    End Class
End Class
