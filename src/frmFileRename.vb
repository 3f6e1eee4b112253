' Batch-renames the files of a chosen folder by adding or removing a code, taken from
' txtBatchGeoCode, as a prefix or suffix. PopulateDGVData builds dicFileNamesCollection, which
' maps old names to new ones, and shows it in the grid. Rename and Revert then apply that map in
' either direction within SelectedFolderPath, so a folder must be chosen and the map built before
' either is clicked. In add mode each .dwg drawing brings along its .pdf and .xml companions,
' matched by base name. Rename can also rewrite the gmd:fileIdentifier of renamed XML files, and
' Update XML DATA resets those identifiers to the files' own names.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Public Class frmFileRename
    Private dicFileNamesCollection As Dictionary(Of String, String)
    Private XMLFiles As List(Of String)
    Private SelectedFolderPath As String
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reports True when the file cannot be opened for exclusive read/write. Any exception counts,
    ''' so a locked, read-only or access-denied file is all treated as open.
    ''' </summary>
    Private Function IsFileOpen(ByVal filename As String) As Boolean
        Try
            Using fs As New FileStream(filename,
                                   FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using

        Catch ex As Exception
            Return True
        End Try

        Return False
    End Function
    Private Sub PopulateDGVData()
        If String.IsNullOrEmpty(SelectedFolderPath) Then Return
        Dim allFilePaths As String() = Directory.GetFiles(SelectedFolderPath, "*.*")
        For Each item As String In allFilePaths
            ' GetFiles returns full paths, and Combine returns a rooted second argument unchanged,
            ' so this tests item itself.
            If IsFileOpen(Path.Combine(SelectedFolderPath, item)) Then
                MsgBox(item & " File IS In Use, Close File in use.", MsgBoxStyle.Critical, "File Error")
                ' Stops at the first locked file, before the map is replaced, so the grid keeps
                ' its earlier content.
                Return
            End If
        Next
        dicFileNamesCollection = New Dictionary(Of String, String)
        XMLFiles = New List(Of String)
        ' Only the first case whose radio pair is checked runs. If none matches, the map stays
        ' empty and the grid is cleared.
        Select Case True
            Case rdoPrefix.Checked AndAlso rdoAdd.Checked
                Dim allDWGFilePaths As String() = Directory.GetFiles(SelectedFolderPath, "*.dwg")


                For Each item As String In allDWGFilePaths
                    Dim dwgFileNameWithExtension As String = Path.GetFileName(item)
                    If Path.GetExtension(dwgFileNameWithExtension) = ".xml" Then XMLFiles.Add(dwgFileNameWithExtension)
                    Dim dwgNewName = String.Empty
                    Dim dwgFileNameWithOutExtension As String = Path.GetFileNameWithoutExtension(item)

                    ' For example, drawing "AB_12.dwg" with code "CODE" maps to "CODE_AB_12.dwg".
                    dwgNewName = txtBatchGeoCode.Text & "_" & dwgFileNameWithExtension
                    ' Companions may use hyphens where the drawing uses underscores, so "AB_12"
                    ' also matches "AB-12".
                    Dim dwgHyphenName = dwgFileNameWithOutExtension.Replace("_", "-")
                    ' A drawing already starting with the code is skipped before it is added, so
                    ' its companions are skipped too.
                    If dwgFileNameWithExtension.StartsWith(txtBatchGeoCode.Text) Then Continue For
                    ' Dictionary.Add throws on a duplicate key, for example when a companion such
                    ' as "AB-12.pdf" matches both drawing "AB_12" and drawing "AB-12".
                    dicFileNamesCollection.Add(dwgFileNameWithExtension, dwgNewName)
                    Dim extension As String = "*.pdf,*.xml"
                    ' The whole folder is scanned again for each drawing. The .dwg files fail the
                    ' extension filter below, so only companions get through.
                    For Each item1 In Directory.GetFiles(SelectedFolderPath, "*.*")
                        Dim itemNameWithExtension As String = Path.GetFileName(item1)
                        Dim itemNameWithoutExtension As String = Path.GetFileNameWithoutExtension(item1)
                        Dim itemExtension As String = Path.GetExtension(item1)
                        Dim itemName = String.Empty
                        dwgNewName = String.Empty
                        ' Both tests are case-sensitive. ".PDF" is not matched, and the name up to
                        ' its first dot must be the drawing's, so "AB_123.pdf" is not drawing "AB_12"'s.
                        If Not extension.Split(","c).Contains("*" & Path.GetExtension(itemNameWithExtension)) OrElse Not (itemNameWithoutExtension.Split("."c)(0) = dwgFileNameWithOutExtension Or itemNameWithoutExtension.Split("."c)(0) = dwgHyphenName) Then Continue For
                        If itemNameWithoutExtension.Contains(".") Then
                            ' The part from the first dot is kept. For example, "AB-12.meta.xml"
                            ' gives ".meta" and becomes "CODE_AB_12.meta.xml", taking the
                            ' drawing's underscore spelling.
                            itemName = itemNameWithoutExtension.Substring(itemNameWithoutExtension.IndexOf("."))
                            dwgNewName = txtBatchGeoCode.Text & "_" & dwgFileNameWithOutExtension & itemName & itemExtension

                        Else
                            ' For example, "AB-12.pdf" becomes "CODE_AB_12.pdf".
                            dwgNewName = txtBatchGeoCode.Text & "_" & dwgFileNameWithOutExtension & itemExtension
                        End If
                        dicFileNamesCollection.Add(itemNameWithExtension, dwgNewName)

                    Next

                Next
            Case rdoPrefix.Checked AndAlso rdoRemove.Checked
                For Each item As String In Directory.GetFiles(SelectedFolderPath)
                    Dim dwgFileNameWithExtension As String = Path.GetFileName(item)
                    Dim dwgNewName = String.Empty
                    ' Every file in the folder is listed. Replace drops every occurrence of
                    ' "CODE_", not only the leading one, and files without it map to their own
                    ' name, which Update File Name and Revert leave alone.
                    dwgNewName = dwgFileNameWithExtension.Replace(txtBatchGeoCode.Text & "_", "")
                    ' Folder names are unique, so no duplicate key arises here, but two old names
                    ' can map to the same new name.
                    dicFileNamesCollection.Add(dwgFileNameWithExtension, dwgNewName)
                Next
            Case rdoSuffix.Checked AndAlso rdoAdd.Checked
                Dim allDWGFilePaths As String() = Directory.GetFiles(SelectedFolderPath, "*.dwg")
                For Each item As String In allDWGFilePaths
                    Dim dwgFileNameWithExtension As String = Path.GetFileName(item)
                    Dim dwgNewName = String.Empty
                    Dim dwgFileNameWithOutExtension As String = Path.GetFileNameWithoutExtension(item)
                    ' For example, "AB_12.dwg" maps to "AB_12_CODE.dwg".
                    dwgNewName = dwgFileNameWithOutExtension & "_" & txtBatchGeoCode.Text & Path.GetExtension(dwgFileNameWithExtension)
                    ' A drawing already ending with the code is skipped, and so are its companions.
                    If dwgFileNameWithOutExtension.EndsWith("_" & txtBatchGeoCode.Text) Then Continue For
                    dicFileNamesCollection.Add(dwgFileNameWithExtension, dwgNewName)
                    Dim dwgHyphenName = dwgFileNameWithOutExtension.Replace("_", "-")
                    Dim extension As String = "*.pdf,*.xml"
                    For Each item1 In Directory.GetFiles(SelectedFolderPath, "*.*")
                        Dim itemNameWithExtension As String = Path.GetFileName(item1)
                        Dim itemNameWithoutExtension As String = Path.GetFileNameWithoutExtension(item1)
                        Dim itemExtension As String = Path.GetExtension(item1)
                        Dim itemName = String.Empty
                        dwgNewName = String.Empty
                        If Not extension.Split(","c).Contains("*" & Path.GetExtension(itemNameWithExtension)) OrElse Not (itemNameWithoutExtension.Split("."c)(0) = dwgFileNameWithOutExtension Or itemNameWithoutExtension.Split("."c)(0) = dwgHyphenName) Then Continue For
                        If itemNameWithoutExtension.Contains(".") Then
                            itemName = itemNameWithoutExtension.Substring(itemNameWithoutExtension.IndexOf("."))
                            ' The suffix goes before the first dot part. For example,
                            ' "AB-12.meta.xml" becomes "AB_12_CODE.meta.xml".
                            dwgNewName = dwgFileNameWithOutExtension & "_" & txtBatchGeoCode.Text & itemName & itemExtension
                        Else
                            dwgNewName = dwgFileNameWithOutExtension & "_" & txtBatchGeoCode.Text & itemExtension
                        End If
                        dicFileNamesCollection.Add(itemNameWithExtension, dwgNewName)
                    Next
                Next
            Case rdoSuffix.Checked AndAlso rdoRemove.Checked
                For Each item As String In Directory.GetFiles(SelectedFolderPath)
                    Dim dwgFileNameWithExtension As String = Path.GetFileName(item)
                    Dim dwgNewName = String.Empty
                    ' Every "_CODE" is dropped, so "AB_12_CODE.meta.xml" gives "AB_12.meta.xml". A
                    ' hyphenated original is not restored.
                    dwgNewName = dwgFileNameWithExtension.Replace("_" & txtBatchGeoCode.Text, "")
                    dicFileNamesCollection.Add(dwgFileNameWithExtension, dwgNewName)
                Next
        End Select
        ' The grid is refreshed even when the map is empty.
        Update_dgvFileData()
    End Sub
    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        Dim fDialog As New FolderBrowserDialog
        fDialog.SelectedPath = "C:\Users\zenvelor\Documents\Sample\Sample"
        fDialog.Description = "Select a path:"
        fDialog.ShowNewFolderButton = False
        ' Cancelling the dialog leaves the path empty, so radio and code changes do nothing until
        ' a folder is chosen.
        SelectedFolderPath = String.Empty
        If fDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFolderName.Text = fDialog.SelectedPath
            SelectedFolderPath = fDialog.SelectedPath
            PopulateDGVData()
        End If
    End Sub

    Private Sub cmdRename_Click(sender As Object, e As EventArgs) Handles cmdRename.Click
        Dim dicNewFileNamesCollection = New Dictionary(Of String, String)
        ' Collects the new names of renamed .xml files for the identifier step below.
        XMLFiles = New List(Of String)
        For Each item As KeyValuePair(Of String, String) In dicFileNamesCollection
            ' A file already renamed, by an earlier click, is left as it is.
            If item.Key = item.Value OrElse Not File.Exists(Path.Combine(SelectedFolderPath, item.Key)) Then Continue For
            ' RenameFile takes only the new file name, not a path, and throws if a file with that
            ' name already exists.
            My.Computer.FileSystem.RenameFile(Path.Combine(SelectedFolderPath, item.Key), item.Value)

            If Path.GetExtension(item.Value) = ".xml" Then XMLFiles.Add(item.Value)

            ' Keyed by new name with an empty value. Two entries sharing a new name would throw
            ' here.
            dicNewFileNamesCollection.Add(item.Value, "")
        Next

        Dim columnIndex As Integer = 0
        Dim rowIndex As Integer = 0
        dgvFileData.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgvFileData.RowTemplate.Height = 20
        dgvFileData.ColumnHeadersDefaultCellStyle.BackColor = Color.Plum
        ' After renaming, the grid lists only the renamed files, with their new names in the first
        ' column and a blank second column.
        dgvFileData.Rows.Clear()
        dgvFileData.RowTemplate.Height = 20
        dgvFileData.ColumnHeadersDefaultCellStyle.BackColor = Color.Plum
        For Each file In dicNewFileNamesCollection
            dgvFileData.Rows.Add()
            dgvFileData(columnIndex, rowIndex).Value = file.Key
            dgvFileData(columnIndex + 1, rowIndex).Value = file.Value
            rowIndex += 1
        Next

        ' Odd rows are shaded for striping.
        For i As Integer = 0 To dgvFileData.RowCount - 1
            If (i Mod 2 > 0) Then dgvFileData.Rows(i).DefaultCellStyle.BackColor = Color.PowderBlue
        Next
        ' Enables Update XML DATA, which disables itself again after it runs.
        cmdUpdateXML.Enabled = True
        If chkUpdateXML.Checked Then

            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' With no resolver, external DTDs and entities referenced by the file are not fetched.
            xmlDoc.XmlResolver = Nothing
            For Each item In XMLFiles
                xmlDoc.Load(Path.Combine(SelectedFolderPath, item))
                ' Matches the qualified name literally, so the element must use the "gmd" prefix.
                ' Only the first match is changed.
                Dim xmlElements As XmlNodeList = xmlDoc.GetElementsByTagName("gmd:fileIdentifier")

                If xmlElements IsNot Nothing AndAlso xmlElements.Count > 0 Then
                    ' The current identifier must equal an old file name, with or without ".xml"
                    ' as Update XML DATA writes it, and keeps that form. Otherwise the indexer
                    ' throws KeyNotFoundException.
                    Dim identifier As String = xmlElements(0).InnerText.ToString()
                    If dicFileNamesCollection.ContainsKey(identifier) Then
                        xmlElements(0).InnerText = dicFileNamesCollection(identifier)
                    Else
                        ' For example, identifier "AB_12" looks up "AB_12.xml", gets
                        ' "CODE_AB_12.xml", and writes "CODE_AB_12".
                        xmlElements(0).InnerText = Path.GetFileNameWithoutExtension(dicFileNamesCollection(identifier & ".xml"))
                    End If
                End If

                ' Overwrites the renamed XML file in place.
                xmlDoc.Save(Path.Combine(SelectedFolderPath, item))
            Next

        End If
        ' Shown whether or not the identifier step ran.
        MsgBox("XML UPDATED")

    End Sub

    Private Sub cmdRevert_Click(sender As Object, e As EventArgs) Handles cmdRevert.Click
        For Each item As KeyValuePair(Of String, String) In dicFileNamesCollection
            ' Uses the current map, so it undoes only names the map still describes. Identifiers
            ' written by Rename are left as they are.
            If item.Key = item.Value OrElse Not File.Exists(Path.Combine(SelectedFolderPath, item.Value)) Then Continue For
            My.Computer.FileSystem.RenameFile(Path.Combine(SelectedFolderPath, item.Value), item.Key)
        Next
    End Sub

    Private Sub frmFileRename_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting the text raises TextChanged, which returns early because no folder is chosen
        ' yet.
        txtBatchGeoCode.Text = "0967_A5032"
        dgvFileData.ColumnHeadersDefaultCellStyle.BackColor = Color.Plum
        rdoPrefix.Checked = True
        rdoAdd.Checked = True
        dgvFileData.Columns(0).Width = CInt(dgvFileData.Width / 2)
        ' Click rather than CheckedChanged is handled, so the map is rebuilt on each user click,
        ' even on an already checked button.
        AddHandler Me.rdoPrefix.Click, Sub() PopulateDGVData()
        AddHandler Me.rdoSuffix.Click, Sub() PopulateDGVData()
        AddHandler Me.rdoAdd.Click, Sub() PopulateDGVData()
        AddHandler Me.rdoRemove.Click, Sub() PopulateDGVData()
        dgvFileData.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Shows dicFileNamesCollection with old names in column 0 and new names in column 1. It needs
    ''' the map to have been built.
    ''' </summary>
    Private Sub Update_dgvFileData()
        Dim columnIndex As Integer = 0
        Dim rowIndex As Integer = 0
        dgvFileData.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgvFileData.RowTemplate.Height = 20
        dgvFileData.ColumnHeadersDefaultCellStyle.BackColor = Color.Plum
        dgvFileData.Rows.Clear()
        dgvFileData.RowTemplate.Height = 20
        dgvFileData.ColumnHeadersDefaultCellStyle.BackColor = Color.Plum
        For Each file In dicFileNamesCollection
            dgvFileData.Rows.Add()
            dgvFileData(columnIndex, rowIndex).Value = file.Key
            dgvFileData(columnIndex + 1, rowIndex).Value = file.Value
            rowIndex += 1
        Next

        For i As Integer = 0 To dgvFileData.RowCount - 1
            If (i Mod 2 > 0) Then dgvFileData.Rows(i).DefaultCellStyle.BackColor = Color.PowderBlue
        Next
    End Sub

    Private Sub cmdUpdateXML_Click(sender As Object, e As EventArgs) Handles cmdUpdateXML.Click
        Dim fDialog As New FolderBrowserDialog
        fDialog.SelectedPath = "C:\Users\zenvelor\Documents\Sample\Sample"
        fDialog.Description = "Select a path:"
        fDialog.ShowNewFolderButton = False
        SelectedFolderPath = String.Empty
        If fDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFolderName.Text = fDialog.SelectedPath
            SelectedFolderPath = fDialog.SelectedPath

        End If
        ' A cancelled dialog leaves the path empty and nothing is changed.
        If String.IsNullOrEmpty(SelectedFolderPath) Then Return
        XMLFiles = New List(Of String)
        Dim allXMLFilePaths As String() = Directory.GetFiles(SelectedFolderPath, "*.xml")
        For Each item In allXMLFilePaths
            Dim xmlFileName As String = Path.GetFileName(item)
            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(Path.Combine(SelectedFolderPath, xmlFileName))
            Dim xmlElements As XmlNodeList = xmlDoc.GetElementsByTagName("gmd:fileIdentifier")

            If xmlElements IsNot Nothing AndAlso xmlElements.Count > 0 Then
                ' For example, "AB_12.xml" gets identifier "AB_12". This is the form without
                ' ".xml" that Rename's lookup falls back to.
                xmlElements(0).InnerText = Path.GetFileNameWithoutExtension(xmlFileName).Trim()
            End If

            xmlDoc.Save(Path.Combine(SelectedFolderPath, xmlFileName))
        Next
        MsgBox("XML UPDATED")
        cmdUpdateXML.Enabled = False
    End Sub

    Private Sub txtBatchGeoCode_TextChanged(sender As Object, e As EventArgs) Handles txtBatchGeoCode.TextChanged
        ' Each keystroke rescans the folder, including the lock check, and rebuilds the map.
        PopulateDGVData()
    End Sub
End Class
