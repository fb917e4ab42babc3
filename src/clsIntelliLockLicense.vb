' Asks the IntelliLock licensing library for the license status and reports it both as text and as
' a flag. It also produces the hardware validation code that illAboutBox displays. Results are
' kept in shared fields, so other code can read the latest message and code without holding an
' instance.
Imports System

Public Class clsIntelliLockLicense

    Private Shared mValidationCode As String = String.Empty
    Public Shared mMessage As String = String.Empty

    Public Shared ReadOnly Property ValidationCode
        Get
            Return mValidationCode
        End Get
    End Property

    ''' <summary>
    ''' CheckEvaluation is called again for each ElseIf, so every branch compares a fresh result.
    ''' Msg and mMessage receive the same text, and only Licensed returns True. An exception leaves
    ''' both untouched and returns False.
    ''' </summary>
    Public Function CheckLicense(ByRef Msg As String) As Boolean
        Dim Status As Boolean = False
        Try
            If IntelliLock.Licensing.EvaluationMonitor.Instance.CheckEvaluation() = IntelliLock.Licensing.LicenseStatus.Licensed Then
                Msg = "License is valid."
                mMessage = Msg
                Status = True
            ElseIf IntelliLock.Licensing.EvaluationMonitor.Instance.CheckEvaluation() = IntelliLock.Licensing.LicenseStatus.NotChecked Then
                Msg = "Unable to check the license status."
                mMessage = Msg
            ElseIf IntelliLock.Licensing.EvaluationMonitor.Instance.CheckEvaluation() = IntelliLock.Licensing.LicenseStatus.HardwareNotMatched Then
                Msg = "License error: Hardware not matched."
                mMessage = Msg
            ElseIf IntelliLock.Licensing.EvaluationMonitor.Instance.CheckEvaluation() = IntelliLock.Licensing.LicenseStatus.LicenseFileNotFound Then
                Msg = "The license file is not found."
                mMessage = Msg
            Else
                Msg = "Unknown error."
                mMessage = Msg
            End If
        Catch ex As Exception
        End Try
        Return Status
    End Function
    ''' <summary>
    ''' The code is regenerated first because the dialog reads the shared ValidationCode when it
    ''' opens.
    ''' </summary>
    Public Sub DisplayHardwareKey()
        GetValidationCode()
        illAboutBox.Show()
    End Sub

    Public Function GetValidationCode() As String
        Dim result As String = String.Empty
        Try
            ' If generation throws, the previous shared code is kept and an empty string is
            ' returned.
            mValidationCode = IntelliLock.Licensing.HardwareID.GenerateSystemHardwareValidateCode( _
                        True, True, True, False, True, False)
            result = mValidationCode
        Catch ex As Exception

        End Try
        Return result
    End Function

End Class
