' Replacement for the maker's NorthernApex.Windows.Forms controls and helpers, the on-screen keyboard
' button and NorthernApex.Security.
Imports System.Text.RegularExpressions

Namespace NorthernApex.Windows.Forms

    ''' <summary>Holds a rule for each registered control; Add* also puts the starting value into the control.</summary>
    Public Class FormValidator
        Public Event MovingFocusToControl(Ctrl As Control)

        Private ReadOnly mRules As New Dictionary(Of Control, Func(Of String, Boolean))

        Private Sub Add(Ctrl As Control, Value As Object, AllowBlank As Boolean, Rule As Func(Of String, Boolean))
            Ctrl.Text = If(Value Is Nothing, "", Value.ToString())
            mRules(Ctrl) = Function(t) If(t.Trim() = "", AllowBlank, Rule(t.Trim()))
        End Sub

        Public Sub AddNotBlank(Ctrl As Control, Value As String)
            Add(Ctrl, Value, False, Function(t) True)
        End Sub

        Public Sub AddIPAddress(Ctrl As Control, Value As String)
            Add(Ctrl, Value, False, Function(t) Regex.IsMatch(t, "^\d{1,3}(\.\d{1,3}){3}$") AndAlso t.Split("."c).All(Function(p) CInt(p) <= 255))
        End Sub

        Public Sub AddInteger(Ctrl As Control, Value As Integer, Min As Integer, Max As Integer, AllowBlank As Boolean, AllowNegative As Boolean)
            Dim n As Integer
            Add(Ctrl, Value, AllowBlank, Function(t) Integer.TryParse(t, n) AndAlso n >= Min AndAlso n <= Max AndAlso (AllowNegative OrElse n >= 0))
        End Sub

        Public Sub AddDouble(Ctrl As Control, Value As Double, Min As Double, Max As Double, MaxDecimals As Integer, AllowBlank As Boolean, AllowNegative As Boolean)
            Dim d As Double
            Add(Ctrl, Value, AllowBlank, Function(t) Double.TryParse(t, d) AndAlso d >= Min AndAlso d <= Max AndAlso (AllowNegative OrElse d >= 0) AndAlso
                                              (Not t.Contains(".") OrElse t.Length - t.IndexOf(".") - 1 <= MaxDecimals))
        End Sub

        Public Sub AddCustomRegEx(Ctrl As Control, Value As String, Pattern As String, AllowBlank As Boolean)
            Add(Ctrl, Value, AllowBlank, Function(t) Regex.IsMatch(t, Pattern))
        End Sub

        Public Sub RemoveControl(Ctrl As Control)
            mRules.Remove(Ctrl)
        End Sub

        ''' <summary>A control without a rule is valid. An invalid one gets the focus, announced first by MovingFocusToControl.</summary>
        Public Function IsControlValid(Ctrl As Control) As Boolean
            If Not mRules.ContainsKey(Ctrl) OrElse mRules(Ctrl)(Ctrl.Text) Then Return True
            RaiseEvent MovingFocusToControl(Ctrl)
            Ctrl.Focus()
            Return False
        End Function
    End Class

    ''' <summary>A message box in a large font, for touch screens.</summary>
    Public Class BigMessageBox
        Public Shared Function Show(Text As String, Caption As String, Buttons As MessageBoxButtons, Icon As MessageBoxIcon,
                                    Optional DefaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1,
                                    Optional Options As MessageBoxOptions = 0) As DialogResult
            Using Box As New Form With {.Text = Caption, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                        .MinimizeBox = False, .MaximizeBox = False, .ClientSize = New Size(640, 280), .Font = New Font(FontFamily.GenericSansSerif, 16)}
                Dim Panel As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 70, .FlowDirection = FlowDirection.RightToLeft}
                Dim Results As DialogResult() = {DialogResult.OK}
                Select Case Buttons
                    Case MessageBoxButtons.OKCancel : Results = {DialogResult.OK, DialogResult.Cancel}
                    Case MessageBoxButtons.YesNo : Results = {DialogResult.Yes, DialogResult.No}
                    Case MessageBoxButtons.YesNoCancel : Results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                    Case MessageBoxButtons.RetryCancel : Results = {DialogResult.Retry, DialogResult.Cancel}
                    Case MessageBoxButtons.AbortRetryIgnore : Results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
                End Select
                For Each Result In Results.Reverse()
                    Panel.Controls.Add(New Button With {.Text = Result.ToString(), .DialogResult = Result, .Size = New Size(140, 56)})
                Next
                Box.Controls.Add(New Label With {.Text = Text, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
                Box.Controls.Add(Panel)
                Box.AcceptButton = CType(Panel.Controls(Math.Max(0, Panel.Controls.Count - 1 - DefaultButton \ &H100)), IButtonControl)
                Return Box.ShowDialog()
            End Using
        End Function
    End Class

End Namespace

Namespace NorthernApex

    ''' <summary>
    ''' Stand-in for the maker's on-screen keyboard button. The keyboard it shows is a program of the
    ''' operating system that this machine does not have, so there is no keyboard to hide.
    ''' </summary>
    Public Class OnScreenKeyboardButton
        Inherits Button

        Public Event Load As EventHandler

        Public Property FocusControl As Control

        Public Sub HideKeyboard()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Module Security

        Public Enum SecurityPermissionKeys
            OptionsFormMenu
            OptionsFormSave
            TimersFormTimers
        End Enum

        ''' <summary>The SHA-256 hash of the text's UTF-8 bytes, as lower-case hex.</summary>
        Public Function EncryptStringSHA256(Text As String) As String
            Using Sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
                Return String.Concat(Sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(If(Text, ""))).Select(Function(b) b.ToString("x2")))
            End Using
        End Function

        ''' <summary>Stand-in: the program has no sign-in, so every permission is granted.</summary>
        Public Function userHasPermission(Key As SecurityPermissionKeys) As Boolean
            Return True
        End Function

    End Module

End Namespace
