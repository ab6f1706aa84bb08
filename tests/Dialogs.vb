' Answers the modal windows a job opens, as a user would: a timer hands each one that comes up,
' in turn, to the next answer. A text answer clicks the button of that text (a message box's
' "Yes", "No" or "OK"); any other answer is a step that works the window itself.
Imports System.Reflection
Imports System.Windows.Forms

Friend Module Dialogs
    ''' <summary>The texts of the message boxes answered during the last Answering.</summary>
    Friend ReadOnly Messages As New List(Of String)
    ''' <summary>Mono's mark that a form has raised Shown, after its Load.</summary>
    Private ReadOnly Shown As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)

    Friend Sub Answering(ByVal Job As Action, ParamArray Answers() As Object)
        Dim pending As New Queue(Of Object)(Answers)
        Dim answered As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Messages.Clear()
        Dim timer As New Timer With {.Interval = 100}
        ' The answer runs after the tick, so that a dialog it opens gets the next tick.
        AddHandler timer.Tick,
            Sub()
                answered.RemoveWhere(Function(f) Not f.Visible)
                ' A window is answered once shown: its Load may run events (DoEvents) before it ends.
                Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso CBool(Shown.GetValue(f)) AndAlso Not answered.Contains(f))
                If top Is Nothing Then Exit Sub
                answered.Add(top)
                Dim answer As Object = If(pending.Count = 0, Nothing, pending.Dequeue())
                top.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            If answer Is Nothing Then
                                Throw New InvalidOperationException("Unanswered dialog: " & top.Text)
                            ElseIf TypeOf answer Is String Then
                                Dim text As FieldInfo = top.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                Messages.Add(If(text Is Nothing, top.Text, CStr(text.GetValue(top))))
                                If Not Click(top, CStr(answer)) Then Throw New InvalidOperationException("No " & CStr(answer) & " in " & top.Text)
                            Else
                                CType(answer, [Delegate]).DynamicInvoke(top)
                            End If
                        Catch ex As Exception
                            ' A failed step closes its window, so that the job ends and the test fails.
                            If failure Is Nothing Then failure = ex
                            top.Close()
                        End Try
                    End Sub))
            End Sub
        timer.Start()
        Try
            Job()
            Application.DoEvents()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("A dialog step failed", failure)
        Assert.Empty(pending)
    End Sub

    ''' <summary>
    ''' Raises an event of a control through its protected On... method (OnActivated, OnKeyPress,
    ''' OnMouseDown...), as a user's act would: Xvfb runs no window manager to activate a window.
    ''' </summary>
    Friend Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType.GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType}, Nothing).Invoke(Target, {Args})
    End Sub

    ''' <summary>Clicks the button or tool strip item of a window whose text, without its "&amp;", is Text.</summary>
    Friend Function Click(ByVal Window As Control, ByVal Text As String) As Boolean
        If TypeOf Window Is ToolStrip Then
            Dim item As ToolStripItem = CType(Window, ToolStrip).Items.Cast(Of ToolStripItem).FirstOrDefault(Function(i) i.Text.Replace("&", "") = Text)
            If item IsNot Nothing Then item.PerformClick() : Return True
        End If
        If TypeOf Window Is IButtonControl AndAlso Window.Visible AndAlso Window.Text.Replace("&", "") = Text Then CType(Window, IButtonControl).PerformClick() : Return True
        For Each c As Control In Window.Controls
            If Click(c, Text) Then Return True
        Next
        Return False
    End Function
End Module
