Imports System.Reflection

''' <summary>
''' Runs the program's forms inside a test: pumps their messages and answers the modal boxes they open,
''' keeping the caption and text of each.
''' </summary>
Public Class Ui
    Public Shared ReadOnly Boxes As New List(Of String)
    ''' <summary>Called with each modal dialog that is not a message box; it must close the dialog.</summary>
    Public Shared DialogHandler As Action(Of Form)
    <ThreadStatic> Private Shared mTimer As Timer

    Public Shared Sub Reset()
        Boxes.Clear()
        DialogHandler = Nothing
        If mTimer Is Nothing Then
            mTimer = New Timer With {.Interval = 100}
            AddHandler mTimer.Tick, AddressOf AnswerDialogs
            mTimer.Start()
        End If
    End Sub

    <ThreadStatic> Private Shared mHandling As HashSet(Of Form)

    Private Shared Sub AnswerDialogs(sender As Object, e As EventArgs)
        If mHandling Is Nothing Then mHandling = New HashSet(Of Form)
        For Each Dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not mHandling.Contains(f)).ToList()
            Dim Text = BoxText(Dialog)
            If Text IsNot Nothing Then
                Boxes.Add(Dialog.Text & ": " & Text)
                Dialog.DialogResult = If(Dialog.AcceptButton IsNot Nothing, DirectCast(Dialog.AcceptButton, Button).DialogResult, DialogResult.OK)
                If Dialog.DialogResult = DialogResult.None Then Dialog.DialogResult = DialogResult.Yes
            ElseIf DialogHandler IsNot Nothing Then
                ' Run from the message loop rather than inside this tick, so that the boxes the handler
                ' opens are answered too.
                mHandling.Add(Dialog)
                Dialog.BeginInvoke(New MethodInvoker(Sub()
                                                         Try
                                                             DialogHandler(Dialog)
                                                         Finally
                                                             mHandling.Remove(Dialog)
                                                         End Try
                                                     End Sub))
            Else
                Dialog.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>The text of a message box, or Nothing for another dialog.</summary>
    Public Shared Function BoxText(Dialog As Form) As String
        Dim Field = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If Field IsNot Nothing Then Return CStr(Field.GetValue(Dialog))
        If Dialog.Controls.OfType(Of Control)().Any(Function(c) TypeOf c Is TextBox) Then Return Nothing
        Dim Labels = Dialog.Controls.OfType(Of Label)().ToList()
        Return If(Labels.Count = 1, Labels(0).Text, Nothing)
    End Function

    Public Shared Function WaitFor(Condition As Func(Of Boolean), Optional Timeout_ms As Integer = 10000) As Boolean
        Dim Until = Now.AddMilliseconds(Timeout_ms)
        Do
            Application.DoEvents()
            If Condition() Then Return True
            System.Threading.Thread.Sleep(20)
        Loop While Now < Until
        Return False
    End Function

    Public Shared Sub Pump(Time_ms As Integer)
        WaitFor(Function() False, Time_ms)
    End Sub

    ''' <summary>
    ''' Loads the main form as the program does, without showing it, so that the tests begin behind the
    ''' licence check that runs when it is first shown.
    ''' </summary>
    Public Shared Function LoadMainForm() As frmMain2
        Reset()
        Dim Main As New frmMain2()
        Dim Handle = Main.Handle
        GetType(Form).GetMethod("OnLoad", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {EventArgs.Empty})
        Return Main
    End Function

    ''' <summary>Types the pallet ID and presses Enter in the pallet ID box.</summary>
    Public Shared Sub EnterPallet(Main As frmMain2, PalletId As String)
        Main.txtPortalPalletId.Text = PalletId
        Main.txtPortalPalletId.GetType().GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.txtPortalPalletId, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>Loads the main form and waits until the reader connects and the pallet ID box opens.</summary>
    Public Shared Function WaitingForPallet() As frmMain2
        Dim Main = LoadMainForm()
        Assert.That(WaitFor(Function() Main.txtPortalPalletId.Enabled), [Is].True, "the reader connects")
        Return Main
    End Function

    Public Shared Sub Click(Target As Control)
        Target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub

    Public Shared Sub Close(Main As frmMain2)
        Main.Close()
        Main.Dispose()
        Application.DoEvents()
    End Sub
End Class
