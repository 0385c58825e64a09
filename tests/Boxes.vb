''' <summary>
''' Answers the modal boxes (message, input, file and print boxes) that open during an action, in
''' order, from a timer on the test's thread. An answer of Nothing presses the box's cancel button;
''' any other is typed into its text or file name box, when it has one, and presses its accept
''' button. Returns each box's title and message.
''' </summary>
Friend Class Boxes
    Private ReadOnly seen As New List(Of String)
    Private ReadOnly answers As Queue(Of String)
    Private WithEvents timer As New Timer With {.Interval = 50}

    Private Sub New(answers As String())
        Me.answers = New Queue(Of String)(answers)
    End Sub

    Public Shared Function During(action As Action, ParamArray answers As String()) As List(Of String)
        Dim boxes As New Boxes(answers)
        boxes.timer.Start()
        Try
            action()
        Finally
            boxes.timer.Dispose()
        End Try
        Return boxes.seen
    End Function

    Private Sub Answer(sender As Object, e As EventArgs) Handles timer.Tick
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToList()
            Dim message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            seen.Add(box.Text & ": " & If(message?.GetValue(box), ""))
            Dim reply = If(answers.Count > 0, answers.Dequeue(), Nothing)
            If reply IsNot Nothing Then
                Dim entry = FindEntry(box)
                If entry IsNot Nothing Then entry.Text = reply
            End If
            Dim button = If(reply Is Nothing, box.CancelButton, box.AcceptButton)
            If button Is Nothing Then box.Close() Else button.PerformClick()
        Next
    End Sub

    Private Shared Function FindEntry(parent As Control) As Control
        For Each child As Control In parent.Controls
            If TypeOf child Is TextBox OrElse TypeOf child Is ComboBox AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return child
            Dim inner = FindEntry(child)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function
End Class
