' Stand-in for DevExpress (not served on NuGet): the SpinEdit that the options dialog uses, on a
' NumericUpDown, and the XtraReport base of the program's reports, whose Print writes the rendered
' report to a text file (the printer is a device) in the folder named by PALLETSCAN_PRINT_DIR, or
' PalletScanPortal-prints in the temporary folder.
Imports System.IO

Namespace DevExpress.XtraEditors.Controls
    Public Class EditorButton
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    Public Class SpinEdit
        Inherits NumericUpDown

        Public ReadOnly Property Properties As Repository.RepositoryItemSpinEdit

        Public Sub New()
            Properties = New Repository.RepositoryItemSpinEdit(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = CDec(value)
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItemSpinEdit
        Implements System.ComponentModel.ISupportInitialize

        Public Class AppearanceOptions
            Public UseFont As Boolean
        End Class

        Public Class AppearanceObject
            Public ReadOnly Options As New AppearanceOptions
            Private ReadOnly mOwner As Control
            Public Sub New(Owner As Control)
                mOwner = Owner
            End Sub
            Public Property Font As Font
                Get
                    Return mOwner.Font
                End Get
                Set(value As Font)
                    mOwner.Font = value
                End Set
            End Property
        End Class

        Public Class FormatInfo
            Public FormatString As String
        End Class

        Public Class MaskProperties
            Public EditMask As String
        End Class

        Private ReadOnly mOwner As SpinEdit
        Public ReadOnly Appearance As AppearanceObject
        Public ReadOnly Buttons As New List(Of DevExpress.XtraEditors.Controls.EditorButton)
        Public ReadOnly DisplayFormat As New FormatInfo
        Public ReadOnly Mask As New MaskProperties

        Public Sub New(Owner As SpinEdit)
            mOwner = Owner
            Appearance = New AppearanceObject(Owner)
        End Sub

        Public Property IsFloatValue As Boolean
            Get
                Return mOwner.DecimalPlaces > 0
            End Get
            Set(value As Boolean)
                mOwner.DecimalPlaces = If(value, 2, 0)
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return mOwner.Maximum
            End Get
            Set(value As Decimal)
                mOwner.Maximum = value
            End Set
        End Property

        Public Property MinValue As Decimal
            Get
                Return mOwner.Minimum
            End Get
            Set(value As Decimal)
                mOwner.Minimum = value
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraReports.UI

    Public Class XRLabel
        Public Text As String
        ''' <summary>The column of the report's DataMember shown in each detail row, or Nothing for a fixed label.</summary>
        Public DataField As String
    End Class

    Public Class XtraReport
        Inherits System.ComponentModel.Component

        Public ReadOnly Labels As New List(Of XRLabel)
        Public DataSource As DataSet
        Public DataMember As String

        Public Shared ReadOnly Property PrintFolder As String
            Get
                Return If(Environment.GetEnvironmentVariable("PALLETSCAN_PRINT_DIR"), Path.Combine(Path.GetTempPath(), "PalletScanPortal-prints"))
            End Get
        End Property

        ''' <summary>One line of the fixed labels, then one line a row of the data member, fields separated by tabs.</summary>
        Public Function Render() As List(Of String)
            Dim Lines As New List(Of String) From {String.Join(vbTab, Labels.Where(Function(l) l.DataField Is Nothing).Select(Function(l) l.Text))}
            Dim Fields = Labels.Where(Function(l) l.DataField IsNot Nothing).Select(Function(l) l.DataField).ToList()
            Lines.Add(String.Join(vbTab, Fields))
            For Each Row As DataRow In DataSource.Tables(DataMember).Rows
                Lines.Add(String.Join(vbTab, Fields.Select(Function(f) Convert.ToString(Row(f)))))
            Next
            Return Lines
        End Function

        ''' <summary>Prints to a new file in PrintFolder and returns its path.</summary>
        Public Function Print() As String
            Directory.CreateDirectory(PrintFolder)
            Dim FilePath = Path.Combine(PrintFolder, String.Format("{0}-{1:yyyyMMdd-HHmmss-fff}.txt", Me.GetType().Name, Now))
            File.WriteAllLines(FilePath, Render())
            Return FilePath
        End Function
    End Class

End Namespace
