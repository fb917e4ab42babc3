' Shows the about dialog modally with the current shared validation code filled in, then disposes
' it once it closes.
Imports System
Imports Microsoft.Win32
Imports System.Management

Public NotInheritable Class illAboutBox
    
    Public Shared Sub Show()
        Using dialog As New Windows.Forms.AboutBoxDialog()
            dialog.txtValidationCode.Text = clsIntelliLockLicense.ValidationCode
            dialog.ShowDialog()
        End Using
    End Sub
End Class
