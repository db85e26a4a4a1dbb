''' <summary>
''' Shows a modal list of flags and returns the chosen ones as an Integer bit word. ShowSelector
''' fills a new dialog and preselects the items whose mask is set. On OK it ORs the selected masks
''' together, and the form centers on the cursor when it loads.
''' </summary>
Public Class FlagSelector
    Public Function ShowSelector(ByVal flagList() As FlagLists.FlagInfo, ByVal flagValues As Integer, ByVal multiSelect As Boolean) As Integer
        Dim selector As New FlagSelector
        Dim f As Integer

        For f = 0 To flagList.GetUpperBound(0)
            selector.ListBox1.Items.Add(flagList(f).Name)
            ' For example, flagValues &H5 starts the &H1 and &H4 items selected.
            selector.ListBox1.SetSelected(f, CBool(flagValues And flagList(f).Value))
        Next
        selector.ListBox1.SelectionMode = If(multiSelect, SelectionMode.MultiExtended, SelectionMode.One)

        If selector.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Starts from zero, so any input bits with no list entry are dropped. Items map to
            ' flagList by index because they were added in the same order.
            Dim newFlags As Integer = 0

            For f = 0 To selector.ListBox1.Items.Count - 1
                If selector.ListBox1.GetSelected(f) Then
                    newFlags = newFlags Or flagList(f).Value
                End If
            Next

            selector.Dispose()
            Return newFlags
        End If

        selector.Dispose()
        ' Cancelling or closing the window returns the input unchanged.
        Return flagValues
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FlagSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.CenterWindowOnCursor(Me)
    End Sub

    Public Sub CenterWindowOnCursor(ByVal window As Form)
        Dim currentMousePos As Point = Control.MousePosition()
        currentMousePos.X = CInt(currentMousePos.X - (window.Width / 2))
        currentMousePos.Y = CInt(currentMousePos.Y - (window.Height / 2))

        currentMousePos.X = Math.Min(My.Computer.Screen.WorkingArea.Right - window.Width, currentMousePos.X)
        currentMousePos.Y = Math.Min(My.Computer.Screen.WorkingArea.Bottom - window.Height, currentMousePos.Y)

        ' Runs after the right and bottom clamp so the top-left corner stays on screen. For
        ' example, the cursor at (100, 50) with a 400x300 window gives (-100, -100), which becomes
        ' (0, 0).
        currentMousePos.X = Math.Max(0, currentMousePos.X)
        currentMousePos.Y = Math.Max(0, currentMousePos.Y)
        window.Location = currentMousePos
    End Sub
End Class
