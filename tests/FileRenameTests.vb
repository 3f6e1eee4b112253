''' <summary>The Rename_File command's dialog on a folder of drawings, answered as a user would.</summary>
Public Class FileRenameTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own empty random folder,
    ''' deleted again in Dispose.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        ' AB_12.dwg is the drawing, and its .pdf and the hyphenated AB-12.xml count as its
        ' companions, as the previews show; ZZ.txt has no drawing, and no Add preview lists it.
        For Each name In {"AB_12.dwg", "AB_12.pdf", "ZZ.txt"}
            File.WriteAllText(Path.Combine(folder, name), "x")
        Next
        File.WriteAllText(Path.Combine(folder, "AB-12.xml"),
            "<gmd:MD_Metadata xmlns:gmd=""http://www.isotc211.org/2005/gmd""><gmd:fileIdentifier>AB-12.xml</gmd:fileIdentifier></gmd:MD_Metadata>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    Private Sub Rename_File(ParamArray answers As Action(Of Form)())
        ' The first answer drives the rename dialog; the answers after it respond, in order, to
        ' the boxes that dialog opens, such as the folder picker and the OK messages.
        Ui.Answer(Sub() Call New clsMelmedorCommands().Rename_File(), answers)
    End Sub

    ''' <summary>Browse, pick the folder (the next answer), type the geo code.</summary>
    Private Shared Sub Choose(dlg As Form)
        Click(dlg, "cmdBrowse")
        Find(Of TextBox)(dlg, "txtBatchGeoCode").Text = "XY"
    End Sub

    Private Function Files() As String()
        ' Ordinal order keeps the expected arrays fixed: "AB-12.xml" sorts before "AB_12.dwg"
        ' because '-' (45) comes before '_' (95).
        Return Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function

    Private Function Identifier(xml As String) As String
        ' Matching by local name ignores the gmd prefix; Single fails the test if the file holds
        ' no identifier or more than one.
        Return XDocument.Load(Path.Combine(folder, xml)).Descendants().Single(Function(e) e.Name.LocalName = "fileIdentifier").Value
    End Function

    <Fact>
    Public Sub Preview_PrefixAdd_ListsTheDrawingAndItsCompanions()
        Rename_File(Sub(dlg)
                        Choose(dlg)
                        Assert.Equal(folder, Find(Of TextBox)(dlg, "txtFolderName").Text)
                        ' Prefix + Add turns AB-12.xml into XY_AB_12.xml: the companion's hyphen
                        ' becomes an underscore, so it ends up with the drawing's name.
                        Assert.Equal({"AB-12.xml > XY_AB_12.xml", "AB_12.dwg > XY_AB_12.dwg", "AB_12.pdf > XY_AB_12.pdf"},
                                     Rows(Find(Of DataGridView)(dlg, "dgvFileData")))
                        Click(dlg, "cmdClose")
                    End Sub, PickFolder(folder))
    End Sub

    <Fact>
    Public Sub UpdateFileName_RenamesAndUpdatesTheXml()
        Rename_File(Sub(dlg)
                        Choose(dlg)
                        Click(dlg, "cmdRename")
                        ' After a rename, each row shows the file's new name with an empty target.
                        Assert.Equal({"XY_AB_12.dwg > ", "XY_AB_12.pdf > ", "XY_AB_12.xml > "}, Rows(Find(Of DataGridView)(dlg, "dgvFileData")))
                        ' A second click finds the files already renamed and leaves them as they are.
                        Click(dlg, "cmdRename")
                        Click(dlg, "cmdClose")
                    End Sub, PickFolder(folder), AddressOf PressOK, AddressOf PressOK)
        Assert.Equal({"XY_AB_12.dwg", "XY_AB_12.pdf", "XY_AB_12.xml", "ZZ.txt"}, Files())
        ' The rename also rewrote the XML's fileIdentifier, from AB-12.xml to XY_AB_12.xml.
        Assert.Equal("XY_AB_12.xml", Identifier("XY_AB_12.xml"))
    End Sub

    <Fact>
    Public Sub Revert_RenamesTheLastRenamedFilesBack()
        Rename_File(Sub(dlg)
                        Choose(dlg)
                        Click(dlg, "cmdRename")
                        Click(dlg, "cmdRevert")
                        ' The files end with their exact former names, hyphen included, so Revert
                        ' restores what was there rather than stripping the code.
                        Click(dlg, "cmdRevert")
                        Click(dlg, "cmdClose")
                    End Sub, PickFolder(folder), AddressOf PressOK)
        Assert.Equal({"AB-12.xml", "AB_12.dwg", "AB_12.pdf", "ZZ.txt"}, Files())
    End Sub

    <Fact>
    Public Sub Remove_LeavesFilesWithoutTheCodeAlone_ThenRevert()
        Rename_File(Sub(dlg)
                        Choose(dlg)
                        Click(dlg, "cmdRename")
                        Find(Of RadioButton)(dlg, "rdoRemove").PerformClick()
                        ' Remove strips the code: XY_AB_12.dwg becomes AB_12.dwg, and the XML
                        ' comes back as AB_12.xml, not AB-12.xml.
                        Click(dlg, "cmdRename")
                        Assert.Equal({"AB_12.dwg", "AB_12.pdf", "AB_12.xml", "ZZ.txt"}, Files())
                        Assert.Equal("AB_12.xml", Identifier("AB_12.xml"))
                        ' Revert undoes only the last rename, the Remove, so the files return to
                        ' their XY_ names, as checked after the dialog closes.
                        Click(dlg, "cmdRevert")
                        Click(dlg, "cmdClose")
                    End Sub, PickFolder(folder), AddressOf PressOK, AddressOf PressOK)
        Assert.Equal({"XY_AB_12.dwg", "XY_AB_12.pdf", "XY_AB_12.xml", "ZZ.txt"}, Files())
    End Sub

    <Fact>
    Public Sub UpdateXmlData_SetsEachIdentifierToItsFileName_WhichARenameKeepsInStep()
        ' The copy still carries the identifier AB-12.xml inside; the XML update resets each
        ' identifier to its own file's name without extension.
        File.Copy(Path.Combine(folder, "AB-12.xml"), Path.Combine(folder, "CD_34.xml"))
        Rename_File(Sub(dlg)
                        Click(dlg, "cmdUpdateXML")
                        Assert.Equal({"AB-12", "CD_34"}, {Identifier("AB-12.xml"), Identifier("CD_34.xml")})
                        Choose(dlg)
                        Click(dlg, "cmdRename")
                        Click(dlg, "cmdClose")
                    End Sub, PickFolder(folder), AddressOf PressOK, PickFolder(folder), AddressOf PressOK)
        ' The rename kept the identifier's form, now without extension, and CD_34.xml, having no
        ' drawing, kept both its name and its identifier.
        Assert.Equal({"XY_AB_12", "CD_34"}, {Identifier("XY_AB_12.xml"), Identifier("CD_34.xml")})
    End Sub

    <Fact>
    Public Sub Preview_OtherModes_AndACodeAlreadyThere()
        For Each name In {"XY_CD_34.dwg", "EF_56_XY.dwg", "AB_1.dwg"}
            File.WriteAllText(Path.Combine(folder, name), "x")
        Next
        Rename_File(Sub(dlg)
                        Choose(dlg)
                        Dim grid = Find(Of DataGridView)(dlg, "dgvFileData")
                        ' Prefix + Add leaves out the drawing that already starts with the code, Suffix + Add the one
                        ' that already ends with it; AB_12's companions are not AB_1's.
                        Assert.Equal({"AB-12.xml > XY_AB_12.xml", "AB_1.dwg > XY_AB_1.dwg", "AB_12.dwg > XY_AB_12.dwg", "AB_12.pdf > XY_AB_12.pdf", "EF_56_XY.dwg > XY_EF_56_XY.dwg"}, Rows(grid))
                        Find(Of RadioButton)(dlg, "rdoSuffix").PerformClick()
                        Assert.Equal({"AB-12.xml > AB_12_XY.xml", "AB_1.dwg > AB_1_XY.dwg", "AB_12.dwg > AB_12_XY.dwg", "AB_12.pdf > AB_12_XY.pdf",
                                      "XY_CD_34.dwg > XY_CD_34_XY.dwg"}, Rows(grid))
                        ' The prefix/suffix and add/remove choices are independent: this is Suffix
                        ' + Remove, which lists every file, with unchanged ones mapping to
                        ' themselves, and trims only a trailing code, so EF_56_XY.dwg becomes
                        ' EF_56.dwg.
                        Find(Of RadioButton)(dlg, "rdoRemove").PerformClick()
                        Assert.Equal({"AB-12.xml > AB-12.xml", "AB_1.dwg > AB_1.dwg", "AB_12.dwg > AB_12.dwg", "AB_12.pdf > AB_12.pdf", "EF_56_XY.dwg > EF_56.dwg",
                                      "XY_CD_34.dwg > XY_CD_34.dwg", "ZZ.txt > ZZ.txt"}, Rows(grid))
                        ' Prefix + Remove trims only a leading code, so XY_CD_34.dwg becomes
                        ' CD_34.dwg.
                        Find(Of RadioButton)(dlg, "rdoPrefix").PerformClick()
                        Assert.Equal({"AB-12.xml > AB-12.xml", "AB_1.dwg > AB_1.dwg", "AB_12.dwg > AB_12.dwg", "AB_12.pdf > AB_12.pdf", "EF_56_XY.dwg > EF_56_XY.dwg",
                                      "XY_CD_34.dwg > CD_34.dwg", "ZZ.txt > ZZ.txt"}, Rows(grid))
                        Click(dlg, "cmdClose")
                    End Sub, PickFolder(folder))
    End Sub

    <Fact>
    Public Sub Preview_WithAFileInUse_StopsWithTheMessageAndKeepsTheGrid()
        Dim before As String() = Nothing
        Rename_File(Sub(dlg)
                        Choose(dlg)
                        Dim grid = Find(Of DataGridView)(dlg, "dgvFileData")
                        before = Rows(grid)
                        ' Holding the pdf open with read-only sharing makes the next preview fail
                        ' on it, and the dialog reports that in a box titled File Error.
                        Using File.Open(Path.Combine(folder, "AB_12.pdf"), FileMode.Open, FileAccess.Read, FileShare.Read)
                            Find(Of RadioButton)(dlg, "rdoSuffix").PerformClick()
                        End Using
                        Assert.Equal(before, Rows(grid))
                        Click(dlg, "cmdClose")
                    End Sub, PickFolder(folder), Sub(box)
                                                     Assert.Equal("File Error", box.Text)
                                                     PressOK(box)
                                                 End Sub)
        ' Checked outside the dialog so that the grid held three rows, not an empty list, when it
        ' was compared.
        Assert.Equal(3, before.Length)
    End Sub
End Class
