''' <summary>
''' Checks start-up without a licence file: showing the main window opens the about dialog, whose
''' validation code the handler copies before confirming, and the window must then close within
''' 20000. The code must be five dash-joined groups of four hex digits equal to the hardware code
''' built with the same flags.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class LicenceTests

    <Test>
    Public Sub FirstShowRefusesTheLicenceShowsTheCodeAndCloses()
        Ui.Reset()
        Dim Code As String = Nothing
        Ui.DialogHandler = Sub(d)
                               Code = DirectCast(d, Windows.Forms.AboutBoxDialog).txtValidationCode.Text
                               d.DialogResult = DialogResult.OK
                           End Sub
        Dim Main As New frmMain2()
        Main.Show()
        Assert.That(Ui.WaitFor(Function() Main.IsDisposed OrElse Not Main.Visible, 20000), [Is].True, "the main window closes")
        Assert.That(Code, Does.Match("^[0-9A-F]{4}(-[0-9A-F]{4}){4}$"))
        Assert.That(Code, [Is].EqualTo(IntelliLock.Licensing.HardwareID.GenerateSystemHardwareValidateCode(True, True, True, False, True, False)))
        Assert.That(clsIntelliLockLicense.mMessage, [Is].EqualTo("The license file is not found."))
    End Sub

End Class
