''' <summary>The exceptions report: the print date, then one line a row of DsVelleTra1.tblExceptions.</summary>
Public Class rptExceptions
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents xrlblTitle As New DevExpress.XtraReports.UI.XRLabel With {.Text = "Pallet Exceptions"}
    Friend WithEvents xrlblDate As New DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents DsVelleTra1 As New dsVelleTra

    Public Sub New()
        Me.Labels.AddRange({xrlblTitle, xrlblDate})
        For Each Column In {"PalletID", "StationID", "ItemNumber", "Description", "SerialNumber", "PWItemNumber", "PWDescription", "HomeLoc", "Msg", "ExpectedQty", "Count", "ExceptionQty"}
            ' Each name must match a column of tblExceptions, since the label is bound to that
            ' column by name.
            Me.Labels.Add(New DevExpress.XtraReports.UI.XRLabel With {.DataField = Column})
        Next
        Me.DataSource = DsVelleTra1
        ' Taking the name from the typed dataset keeps the report bound to tblExceptions even if
        ' that table is renamed.
        Me.DataMember = DsVelleTra1.tblExceptions.TableName
    End Sub
End Class
