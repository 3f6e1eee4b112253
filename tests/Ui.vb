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
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim dlg = Application.OpenForms.Cast(Of Form).LastOrDefault()
                                 If dlg Is Nothing OrElse Not dlg.Visible OrElse answered.Contains(dlg) OrElse pending.Count = 0 Then Return
                                 answered.Add(dlg)
                                 pending.Dequeue()(dlg)
                             End Sub
        tmr.Start()
        Try
            start()
        Finally
            tmr.Dispose()
        End Try
        Assert.Empty(pending)
    End Sub

    Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    Sub Click(owner As Control, name As String)
        Find(Of Button)(owner, name).PerformClick()
    End Sub

    ''' <summary>Opens the folder dialog's tree down to the folder, selects it and presses OK.</summary>
    Function PickFolder(folder As String) As Action(Of Form)
        Return Sub(dlg)
                   Dim tree = dlg.Controls.OfType(Of TreeView).Single()
                   tree.SelectedNode = Reach(tree.Nodes, folder)
                   dlg.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()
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

    Function Rows(grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value} > {r.Cells(1).Value}").OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function
End Module
