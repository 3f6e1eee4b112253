Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' Drives the plug-in's dialogs as a user would: a timer on the test's own thread answers each modal
''' dialog, in the order they open, while the code that opened it waits.
''' </summary>
Friend Module Ui
    Sub New()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
    End Sub

    Sub Answer(start As Action, ParamArray answers As Action(Of Form)())
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim answered As New HashSet(Of Form)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim dlg = Application.OpenForms.Cast(Of Form).LastOrDefault()
                                 If dlg Is Nothing OrElse Not dlg.Visible OrElse answered.Contains(dlg) OrElse pending.Count = 0 Then Return
                                 answered.Add(dlg)
                                 Dim reply = pending.Dequeue()
                                 ' Posted, so that the timer goes on to answer the dialogs that this answer opens.
                                 dlg.BeginInvoke(New Action(
                                     Sub()
                                         Try
                                             reply(dlg)
                                         Catch ex As Exception
                                             ' Closes every dialog, so that the code that opened them goes on and the test fails.
                                             failure = ExceptionDispatchInfo.Capture(ex)
                                             pending.Clear()
                                             For Each shown In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                                                 shown.Close()
                                             Next
                                         End Try
                                     End Sub))
                             End Sub
        tmr.Start()
        Try
            start()
        Finally
            tmr.Dispose()
        End Try
        failure?.Throw()
        Assert.Empty(pending)
    End Sub

    Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    Sub Click(owner As Control, name As String)
        Find(Of Button)(owner, name).PerformClick()
    End Sub

    Sub PressOK(dlg As Form)
        dlg.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()
    End Sub

    ''' <summary>Opens the folder dialog's tree down to the folder, selects it and presses OK.</summary>
    Function PickFolder(folder As String) As Action(Of Form)
        Return Sub(dlg)
                   Dim tree = dlg.Controls.OfType(Of TreeView).Single()
                   tree.SelectedNode = Reach(tree.Nodes, folder)
                   PressOK(dlg)
               End Sub
    End Function

    Private Function Reach(nodes As TreeNodeCollection, folder As String) As TreeNode
        For Each node As TreeNode In nodes
            Dim place = CStr(node.Tag)
            If place = folder Then Return node
            ' Places such as Desktop:// hold the file system's root further down.
            If place.Contains("://") OrElse folder.StartsWith(place.TrimEnd("/"c) & "/") Then
                node.Expand()
                Dim found = Reach(node.Nodes, folder)
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>A left click on the middle of the cell's content, as the control gets it from the mouse.</summary>
    Sub ClickCell(grid As DataGridView, row As Integer, column As Integer)
        Dim cell = grid.GetCellDisplayRectangle(column, row, False).Location
        Dim content = grid.Rows(row).Cells(column).ContentBounds
        Dim at As New MouseEventArgs(MouseButtons.Left, 1, cell.X + content.X + content.Width \ 2, cell.Y + content.Y + content.Height \ 2, 0)
        For Each handler In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            GetType(DataGridView).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {at})
        Next
    End Sub

    Function Rows(grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value} > {r.Cells(1).Value}").OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function
End Module
