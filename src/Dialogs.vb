''' <summary>Asks for the options password.</summary>
Public Class frmEnterPassword
    Inherits Form

    ''' <summary>
    ''' UseSystemPasswordChar shows the system's mask character in place of each typed character,
    ''' while Text still holds what was typed.
    ''' </summary>
    Friend WithEvents txtPassword As New TextBox With {.UseSystemPasswordChar = True, .Location = New Point(20, 50), .Width = 300}

    Public Sub New()
        Me.Text = "Enter Password"
        Me.ClientSize = New Size(340, 150)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Font = New Font(FontFamily.GenericSansSerif, 12)
        ' Giving the buttons a DialogResult makes a click close a dialog opened with ShowDialog
        ' and hand that result back, with no Click handler needed.
        Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(120, 95), .Size = New Size(95, 40)}
        Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(225, 95), .Size = New Size(95, 40)}
        Me.Controls.AddRange({New Label With {.Text = "Password:", .Location = New Point(20, 20), .AutoSize = True}, txtPassword, btnOK, btnCancel})
        ' With AcceptButton and CancelButton set, Enter acts as OK and Escape as Cancel.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Public ReadOnly Property Password As String
        Get
            ' Returns the typed text as it stands, not hashed. It can still be read after
            ' ShowDialog returns, because closing a modal dialog hides the form rather than
            ' disposing it.
            Return txtPassword.Text
        End Get
    End Property
End Class

''' <summary>A touch keypad for digits.</summary>
Public Class frmKeypad
    Inherits Form

    Friend WithEvents txtInput As New TextBox With {.Location = New Point(10, 10), .Size = New Size(300, 40), .TextAlign = HorizontalAlignment.Right}

    Public Sub New()
        Me.Text = "Keypad"
        Me.ClientSize = New Size(320, 390)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Font = New Font(FontFamily.GenericSansSerif, 18)
        Me.Controls.Add(txtInput)
        ' Laid out row by row in keypad order, three to a row. Key_Click depends on the exact
        ' captions "Clear" and "Back".
        Dim Keys = {"7", "8", "9", "4", "5", "6", "1", "2", "3", "Clear", "0", "Back"}
        For i = 0 To Keys.Length - 1
            ' i Mod 3 picks the column and i \ 3 the row: "Clear" at index 9 goes to column 0, row
            ' 3, at (10, 255). The last row therefore ends at 315, just above OK and Cancel at
            ' 320.
            Dim Key As New Button With {.Text = Keys(i), .Location = New Point(10 + (i Mod 3) * 100, 60 + (i \ 3) * 65), .Size = New Size(95, 60)}
            ' All twelve keys share this one handler, which tells them apart by caption.
            AddHandler Key.Click, AddressOf Key_Click
            Me.Controls.Add(Key)
        Next
        Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(10, 320), .Size = New Size(145, 60)}
        Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(165, 320), .Size = New Size(145, 60)}
        Me.Controls.AddRange({btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Private Sub Key_Click(sender As Object, e As EventArgs)
        Dim Key As String = DirectCast(sender, Button).Text
        If Key = "Clear" Then
            txtInput.Text = ""
        ElseIf Key = "Back" Then
            ' The length check keeps Back on an empty box from calling Substring with a length of
            ' -1, which throws.
            If txtInput.TextLength > 0 Then txtInput.Text = txtInput.Text.Substring(0, txtInput.TextLength - 1)
        Else
            ' Digit keys append their caption. The box itself is not read-only, so text can also
            ' be typed into it directly.
            txtInput.Text &= Key
        End If
    End Sub

    ''' <summary>The digits entered as a number, 0 when there are none.</summary>
    Public ReadOnly Property InputAsInt As Integer
        Get
            Dim Value As Integer = 0
            ' TryParse sets Value to 0 when the text is empty, holds a non-digit or is too large
            ' for an Integer: "007" gives 7, but "3000000000" gives 0.
            Integer.TryParse(txtInput.Text, Value)
            Return Value
        End Get
    End Property
End Class

Namespace Windows.Forms

    ''' <summary>Shows the hardware validation code that a licence is issued for.</summary>
    Public Class AboutBoxDialog
        Inherits Form

        ''' <summary>
        ''' Read-only, so the code can be selected and copied but not edited.
        ''' </summary>
        Friend WithEvents txtValidationCode As New TextBox With {.ReadOnly = True, .Location = New Point(20, 80), .Width = 420}

        Public Sub New()
            Me.Text = "About " & My.Application.Info.ProductName
            Me.ClientSize = New Size(460, 180)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterScreen
            Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(345, 125), .Size = New Size(95, 35)}
            ' The label's first line is the product name and version, the second is the text of
            ' clsIntelliLockLicense.mMessage, and the third is the caption for the code box below
            ' it.
            Me.Controls.AddRange({New Label With {.Text = String.Format("{0} {1}{2}{3}Hardware validation code:", My.Application.Info.ProductName, My.Application.Info.Version, vbNewLine, clsIntelliLockLicense.mMessage & vbNewLine),
                                                  .Location = New Point(20, 10), .Size = New Size(420, 65)}, txtValidationCode, btnOK})
            Me.AcceptButton = btnOK
        End Sub
    End Class

End Namespace
