Public Class FileRenameTests
    Implements IDisposable
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        For Each name In {"AB_12.dwg", "AB_12.pdf", "AB-12.xml", "ZZ.txt"}
            File.WriteAllText(Path.Combine(folder, name), "x")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub Preview_PrefixAdd_ListsTheDrawingAndItsCompanions()
        Using dlg As New frmFileRename
            dlg.Show()
            Ui.Answer(Sub() Click(dlg, "cmdBrowse"), PickFolder(folder))
            Find(Of TextBox)(dlg, "txtBatchGeoCode").Text = "XY"

            Assert.Equal(folder, Find(Of TextBox)(dlg, "txtFolderName").Text)
            Assert.Equal({"AB-12.xml > XY_AB_12.xml", "AB_12.dwg > XY_AB_12.dwg", "AB_12.pdf > XY_AB_12.pdf"},
                         Rows(Find(Of DataGridView)(dlg, "dgvFileData")))
        End Using
    End Sub
End Class
