''' <summary>
''' Compares the open drawing's layers and blocks against a template set chosen in the combo box
''' (MSP or SPACES), lists a status for each name in two grids, counts the results, flags the
''' drawing's version and writes the counts into an Excel workbook. On load, the combo box selection
''' fills the grids through Update_MSP_DataGrid, which resets and recomputes every counter field.
''' The override tick boxes then move layers between the new and compliant counts. The export reads
''' the counters as they stand at that moment, so it depends on the grids having been filled first.
''' </summary>
Public Class frmSpatial_Data_QA
    Private TotalMasterLayers As Integer
    Private TotalDWGLayers As Integer
    ''' <summary>
    ''' The tbl counters come from comparing the template values with dicDrg_Table_Layers and appear
    ''' only on labels. The Drg counters come from dicActive_DWG_Layers (except DrgMissingLayer,
    ''' which rises with tblMissingLayer) and are the ones exported.
    ''' </summary>
    Private tblMissingLayer As Integer
    Private tblColorMisMatch As Integer
    Private tblLineTypeMisMatch As Integer
    Private tblLineWtMisMatch As Integer
    Private DrgMissingLayer As Integer
    Private DrgColorMisMatch As Integer
    Private DrgLineTypeMisMatch As Integer
    Private DrgLineWtMisMatch As Integer
    ''' <summary>
    ''' NewLayer and CompliantLayer are set by Update_MSP_DataGrid and then changed one step at a
    ''' time by the override tick boxes. Excel receives their current values.
    ''' </summary>
    Private NewLayer As Integer
    Private CompliantLayer As Integer
    Private NONCompliantLayer As Integer
    Private blkTemplateCount As Integer
    ''' <summary>
    ''' Set by CheckDRGVersion during load and read again by the export to decide which version
    ''' cells to highlight.
    ''' </summary>
    Private blnFinalVersion As Boolean = False
    Private blkMissing As Integer
    Private blkNewCount As Integer

    Private Sub dgvLayers_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLayers.CellContentClick
        If e.ColumnIndex = 2 Then
            If e.RowIndex < 0 Then Exit Sub
            Dim Chk As DataGridViewCheckBoxCell = dgvLayers.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ' The grey tick box of a template layer is read-only, but its click is still raised.
            If Chk.ReadOnly Then Exit Sub
            ' EditedFormattedValue gives the state after this click, because the cell value is not
            ' yet committed. Ticking moves one layer from new to compliant. For example, NewLayer
            ' 3 and CompliantLayer 6 become 2 and 7.
            If Chk.EditedFormattedValue = True Then
                CompliantLayer += 1
                NewLayer -= 1
            ElseIf Chk.EditedFormattedValue = False Then
                CompliantLayer -= 1
                NewLayer += 1
            End If
            txtNewLayer.Text = NewLayer.ToString
            txtLayerCompliant.Text = CompliantLayer.ToString
        End If
    End Sub
    Private Sub cboDesignType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDesignType.SelectedIndexChanged
        ' Both grids are cleared here because Update_MSP_DataGrid writes from row 0 and never
        ' clears dgvMSPBlock itself.
        dgvLayers.Rows.Clear()
        dgvMSPBlock.Rows.Clear()
        If cboDesignType.SelectedItem = "MSP" Then
            tabMSP_DATA.TabPages(0).Text = "MSP Layers"
            tabMSP_DATA.TabPages(1).Text = "MSP Blocks"
            Update_MSP_DataGrid(dicMSP_Layer_Names, lstMSP_DWT_Block_Names)
        ElseIf cboDesignType.SelectedItem = "SPACES" Then
            tabMSP_DATA.TabPages(0).Text = "SPACES Layers"
            tabMSP_DATA.TabPages(1).Text = "SPACES Blocks"
            Update_MSP_DataGrid(dicSpaces_Layer_Names, lstSpaces_DWT_Block_Names)
        End If
        ' Only rows marked as new layers get an editable override tick box. The counters in
        ' dgvLayers_CellContentClick rely on no other row being tickable, so this runs each time
        ' the grid is rebuilt.
        For i = 0 To dgvLayers.RowCount - 1
            ' Rows at odd indexes (1, 3, 5 and so on) are shaded to make the grid easier to read.
            If i Mod 2 > 0 Then
                dgvLayers.Rows(i).DefaultCellStyle.BackColor = Color.PowderBlue
            End If
            ' This text must match exactly the status that Update_MSP_DataGrid writes for extra
            ' drawing layers. Otherwise no row could ever be ticked.
            If dgvLayers.Rows(i).Cells(1).Value = "NEW LAYER FOUND" Then
                dgvLayers.Rows(i).Cells(2).ReadOnly = False
                dgvLayers.Rows(i).Cells(2).Style.BackColor = SystemColors.Window
            Else
                dgvLayers.Rows(i).Cells(2).ReadOnly = True
                dgvLayers.Rows(i).Cells(2).Style.BackColor = Color.Gray
            End If

        Next
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds both grids for one template. Each template layer is checked first against the
    ''' drawing's layer table and then against the properties its objects carry. Drawing layers and
    ''' blocks that are not in the template are appended as new. Every counter is reset before
    ''' counting, so calling this again gives fresh totals, not added ones.
    ''' </summary>
    Private Sub Update_MSP_DataGrid(ByVal dicLayer_Names As Dictionary(Of String, List(Of String)), ByVal lstDWT_Block_Names As List(Of String))
        blkTemplateCount = 0
        ' These run before dicDrg_Table_Layers and dicActive_DWG_Layers are read below.
        clsMelmedorCommon.Active_Drg_Layers()
        clsMelmedorCommon.Active_Object_Layers()
        dgvLayers.Columns(0).Width = 165
        dgvLayers.Columns(1).Width = 185
        dgvLayers.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgvLayers.RowTemplate.Height = 20
        dgvLayers.ColumnHeadersDefaultCellStyle.BackColor = Color.Plum

        Dim dicExtraDWG_Layers As New Dictionary(Of String, List(Of String))
        ' Except uses the default string comparer, so it is case-sensitive and yields each name
        ' once. For example, "Walls" in the drawing and "WALLS" in the template would be reported
        ' as a new layer and as a missing layer.
        Dim KeysDifference = dicDrg_Table_Layers.Keys.Except(dicLayer_Names.Keys)
        For Each newKey As String In KeysDifference
            dicExtraDWG_Layers.Add(
                newKey, dicDrg_Table_Layers(newKey).ToList())
        Next

        dgvLayers.Rows.Clear()
        dgvLayers.Refresh()

        Dim intMspXcoord As Integer = 0
        Dim intMspYcoord As Integer = 0

        ' The grid always keeps one blank row ahead of the row being written. The blank row left
        ' at the end is removed after both loops.
        dgvLayers.Rows.Add()
        TotalMasterLayers = 0
        TotalDWGLayers = 0
        CompliantLayer = 0
        NONCompliantLayer = 0
        NewLayer = 0
        tblMissingLayer = 0
        tblColorMisMatch = 0
        tblLineTypeMisMatch = 0
        tblLineWtMisMatch = 0
        DrgMissingLayer = 0
        DrgColorMisMatch = 0
        DrgLineTypeMisMatch = 0
        DrgLineWtMisMatch = 0

        ' The totals are plain key counts. A layer name therefore counts once, however many values
        ' it holds.
        TotalMasterLayers = dicLayer_Names.Count
        TotalDWGLayers = dicDrg_Table_Layers.Count

        For Each kvp In dicLayer_Names
            Dim blnNonCompliant As Boolean = False
            ' Column 0 takes the layer name and column 1 its status. intMspXcoord goes back to 0
            ' at the end of each row.
            dgvLayers(intMspXcoord, intMspYcoord).Value = kvp.Key
            intMspXcoord += 1
            ' Only the first mismatch is reported per layer, in the order colour, line type, line
            ' weight. Value indexes 0, 1 and 2 must hold those three properties in that order in both
            ' dictionaries. A missing layer adds to NONCompliantLayer neither here nor below.
            If Not dicDrg_Table_Layers.ContainsKey(kvp.Key) Then
                dgvLayers(intMspXcoord, intMspYcoord).Value = "MISSING LAYER"
                dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Red
                tblMissingLayer += 1
                DrgMissingLayer += 1
            ElseIf kvp.Value(0).ToString <> dicDrg_Table_Layers(kvp.Key).ToList()(0).ToString Then
                dgvLayers(intMspXcoord, intMspYcoord).Value = "LAYER COLOR NON COMPLIANCE"
                dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Red
                tblColorMisMatch += 1
                NONCompliantLayer += 1
                blnNonCompliant = True
            ElseIf kvp.Value(1).ToString <> dicDrg_Table_Layers(kvp.Key).ToList()(1).ToString Then
                dgvLayers(intMspXcoord, intMspYcoord).Value = "LINE TYPE NON COMPLIANCE"
                dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Red
                tblLineTypeMisMatch += 1
                NONCompliantLayer += 1
                blnNonCompliant = True
            ElseIf kvp.Value(2).ToString <> dicDrg_Table_Layers(kvp.Key).ToList()(2).ToString Then
                dgvLayers(intMspXcoord, intMspYcoord).Value = "LINE WIGHT NON COMPLIANCE"
                dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Red
                tblLineWtMisMatch += 1
                NONCompliantLayer += 1
                blnNonCompliant = True
            Else
                dgvLayers(intMspXcoord, intMspYcoord).Value = "GOOD TO GO"
                dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Blue
                CompliantLayer += 1
            End If

            ' Any object colour, line type or line weight other than BYLAYER fails this check,
            ' compared without regard to case. When it fails, the status text from the table check
            ' is overwritten, so the cell shows the drawing result. blnNonCompliant keeps a layer
            ' that failed both checks counted once in NONCompliantLayer.
            If dicActive_DWG_Layers.ContainsKey(kvp.Key) AndAlso UCase(dicActive_DWG_Layers(kvp.Key).ToList()(0).ToString) <> "BYLAYER" Then
                dgvLayers(intMspXcoord, intMspYcoord).Value = "LAYER COLOR NON COMPLIANCE"
                dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Red
                DrgColorMisMatch += 1
                If Not blnNonCompliant Then NONCompliantLayer += 1
            ElseIf dicActive_DWG_Layers.ContainsKey(kvp.Key) AndAlso UCase(dicActive_DWG_Layers(kvp.Key).ToList()(1).ToString) <> "BYLAYER" Then
                dgvLayers(intMspXcoord, intMspYcoord).Value = "LINE TYPE NON COMPLIANCE"
                dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Red
                DrgLineTypeMisMatch += 1
                If Not blnNonCompliant Then NONCompliantLayer += 1
            ElseIf dicActive_DWG_Layers.ContainsKey(kvp.Key) AndAlso UCase(dicActive_DWG_Layers(kvp.Key).ToList()(2).ToString) <> "BYLAYER" Then
                dgvLayers(intMspXcoord, intMspYcoord).Value = "LINE WIGHT NON COMPLIANCE"
                dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Red
                DrgLineWtMisMatch += 1
                If Not blnNonCompliant Then NONCompliantLayer += 1
            End If

            ' A blank row is added for the next layer, and the position moves to column 0 of that
            ' row.
            dgvLayers.Rows.Add()
            intMspXcoord = 0
            intMspYcoord += 1
        Next
        ' NONCompliantLayer counts each failing layer once. Only the layers that passed the table
        ' check and failed the drawing check come off CompliantLayer. Worked example: 10 template
        ' layers, 7 pass the table check, 2 fail it and 1 of the 7 fails the drawing check. Then
        ' CompliantLayer = 7 - (3 - 2) = 6. The subtraction must come after the loop, once both
        ' checks have counted.
        CompliantLayer -= NONCompliantLayer - tblColorMisMatch - tblLineTypeMisMatch - tblLineWtMisMatch
        ' Drawing layers that are not in the template follow the template rows. Each one adds to
        ' NewLayer, which starts at 0 from the reset above.
        For Each kvp In dicExtraDWG_Layers
            dgvLayers(intMspXcoord, intMspYcoord).Value = kvp.Key.ToString
            dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Blue

            intMspXcoord += 1
            dgvLayers(intMspXcoord, intMspYcoord).Value = "NEW LAYER FOUND"
            dgvLayers(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Blue

            dgvLayers.Rows.Add()
            intMspXcoord = 0
            intMspYcoord += 1

            NewLayer += 1
        Next

        ' This removes the trailing blank row. If neither dictionary had entries, the single row
        ' added earlier is removed and the grid ends empty.
        dgvLayers.Rows.RemoveAt(dgvLayers.RowCount - 1)
        txtMasterLayerCount.Text = TotalMasterLayers.ToString
        txtDWGLayerCount.Text = TotalDWGLayers.ToString
        txtLayerCompliant.Text = CompliantLayer.ToString
        txtNewLayer.Text = NewLayer.ToString
        txtLYR_DRG_Missing.Text = DrgMissingLayer.ToString
        txtLYR_DRG_BAD_Color.Text = DrgColorMisMatch.ToString
        txtLYR_DRG_BAD_LineTyp.Text = DrgLineTypeMisMatch.ToString
        txtLYR_DRG_BAD_LineWt.Text = DrgLineWtMisMatch.ToString
        ' The table-check counts appear only on these labels. The drawing counts are shown in the
        ' text boxes above and written to Excel.
        lblLYR_TBL_Missing.Text = "Missing Layer In Table: " & tblMissingLayer.ToString
        lblLYR_TBL_BAD_Color.Text = "Color Mis Match In Table: " & tblColorMisMatch.ToString
        lblLYR_TBL_BAD_LineTyp.Text = "Line Type Mis Match In Table: " & tblLineTypeMisMatch.ToString
        lblLYR_TBL_BAD_LineWt.Text = "Line Weight Mis Match In Table: " & tblLineWtMisMatch.ToString
        '------------------------
        '   DATA GRID BLOCKS
        '------------------------
        clsMelmedorCommon.CheckActiveDrawingBlockTable()
        ' These calls come before lstInUse_DWG_Blocks and lstActive_DWG_Blocks are read below.
        clsMelmedorCommon.DrawingBlocks_InUse()

        dgvMSPBlock.Columns(0).Width = 165
        dgvMSPBlock.Columns(1).Width = 185
        dgvMSPBlock.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgvMSPBlock.RowTemplate.Height = 20
        dgvMSPBlock.ColumnHeadersDefaultCellStyle.BackColor = Color.Plum
        ' Blocks use the same scheme as layers: one blank row ahead, trimmed at the end. The grid
        ' is expected to be empty here, which the combo box handler ensures.
        dgvMSPBlock.Rows.Add()
        intMspXcoord = 0
        intMspYcoord = 0

        blkMissing = 0
        blkNewCount = 0

        blkTemplateCount = lstDWT_Block_Names.Count
        For Each item In lstDWT_Block_Names
            dgvMSPBlock(intMspXcoord, intMspYcoord).Value = item
            ' A template block counts as present only if it is in the in-use list. List.Contains
            ' compares case-sensitively.
            If lstInUse_DWG_Blocks.Contains(item) Then
                dgvMSPBlock(intMspXcoord + 1, intMspYcoord).Value = "GOOD TO GO"
                dgvMSPBlock(intMspXcoord + 1, intMspYcoord).Style.ForeColor = Form.DefaultForeColor
            Else
                dgvMSPBlock(intMspXcoord + 1, intMspYcoord).Value = "Missing Block"
                dgvMSPBlock(intMspXcoord + 1, intMspYcoord).Style.ForeColor = Color.Red
                blkMissing += 1
            End If
            dgvMSPBlock.Rows.Add()
            intMspYcoord += 1
        Next

        For Each item In lstActive_DWG_Blocks
            ' New blocks are drawn from lstActive_DWG_Blocks. Rows.Add appends the next blank row
            ' first, and then the existing blank row at intMspYcoord is filled.
            If lstDWT_Block_Names.Contains(item) = False Then
                dgvMSPBlock.Rows.Add()
                intMspXcoord = 0
                dgvMSPBlock(intMspXcoord, intMspYcoord).Value = item
                dgvMSPBlock(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Blue
                intMspXcoord += 1
                dgvMSPBlock(intMspXcoord, intMspYcoord).Value = "New Block"
                dgvMSPBlock(intMspXcoord, intMspYcoord).Style.ForeColor = Color.Blue
                intMspYcoord += 1
                blkNewCount += 1
            End If
        Next

        ' Removes the trailing blank row left by the last Rows.Add.
        dgvMSPBlock.Rows.RemoveAt(dgvMSPBlock.RowCount - 1)
        lblBlocksTotal.Text = "SDMP Template Count: " & blkTemplateCount.ToString
        lblMissingBlocks.Text = "Blocks Missing: " & blkMissing.ToString
        lblBlocksNewBlocks.Text = "NEW Blocks(Table): " & blkNewCount.ToString
        ' This label counts blocks in use, not the length of lstActive_DWG_Blocks, which also
        ' feeds the new-block check.
        lblBlockCountInDrg.Text = "Blocks In Drawing: " & lstInUse_DWG_Blocks.Count.ToString

    End Sub

    ''' <summary>
    ''' Contains matches the code anywhere in the string. AC1032 sets the flag False and the other
    ''' listed codes set it True. Any other input leaves blnFinalVersion as it was, which is False
    ''' until first set.
    ''' </summary>
    Private Function CheckDRGVersion(ByVal CurVersion As String) As Boolean
        If CurVersion.Contains("AC1032") Then
            blnFinalVersion = False
        ElseIf CurVersion.Contains("AC1027") Then
            blnFinalVersion = True
        ElseIf CurVersion.Contains("AC1024") Then
            blnFinalVersion = True
        ElseIf CurVersion.Contains("AC1021") Then
            blnFinalVersion = True
        ElseIf CurVersion.Contains("AC1018") Then
            blnFinalVersion = True
        ElseIf CurVersion.Contains("AC1015") Then
            blnFinalVersion = True
        ElseIf CurVersion.Contains("AC1014") Then
            blnFinalVersion = True
        End If
        ' The field is returned, so the load check and the later export use the same flag.
        Return blnFinalVersion
    End Function

    Private Sub frmSpatial_Data_QA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboDesignType.Items.Add("MSP")
        cboDesignType.Items.Add("SPACES")
        ' Setting SelectedIndex raises SelectedIndexChanged, which fills both grids and sets which
        ' override tick boxes can be ticked.
        cboDesignType.SelectedIndex = 0
        ' ReadOnly on a column applies to all of its rows. Only column 2, the override tick box,
        ' can be edited in rows where the combo box handler allowed it.
        dgvLayers.Columns(0).ReadOnly = True
        dgvLayers.Columns(1).ReadOnly = True

        err_MSP_Layers.Clear()
        ' dicMelmedorDrawingInfo is read by index: 0 is the drawing name, 1 the version text, and
        ' 2 the code shown in brackets after it.
        txtDrawingName.Text = dicMelmedorDrawingInfo(0).ToString
        txtDrawingVersion.Text = dicMelmedorDrawingInfo(1).ToString & ", (" & dicMelmedorDrawingInfo(2).ToString & ")"
        txtDrawingVersion.BackColor = SystemColors.Window
        lblLineDetect.Visible = False
        ' Index 2 of dicMelmedorDrawingInfo holds the version code that is checked here and also
        ' written to cell B5 of both sheets.
        If CheckDRGVersion(dicMelmedorDrawingInfo(2).ToString) = False Then
            ' A drawing that fails the version check gets a blinking error icon to the right of
            ' the box and a pink background. The Else branch restores the normal state.
            err_MSP_Layers.SetIconAlignment(Me.txtDrawingVersion, ErrorIconAlignment.MiddleRight)
            err_MSP_Layers.SetIconPadding(Me.txtDrawingVersion, 5)
            err_MSP_Layers.BlinkRate = 500
            err_MSP_Layers.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
            err_MSP_Layers.SetError(Me.txtDrawingVersion, "WRONG VERSION")
            txtDrawingVersion.BackColor = Color.FromArgb(255, 128, 128)
        Else
            err_MSP_Layers.Clear()
            txtDrawingVersion.BackColor = SystemColors.Window
        End If

        ' VB's string = treats a Nothing string as equal to String.Empty. An empty or Nothing
        ' result therefore keeps the label hidden.
        Dim chkLineDetect = CStr(clsMelmedorCommon.Search3D_Poly())
        If chkLineDetect = String.Empty Then
            lblLineDetect.Visible = False
        Else
            lblLineDetect.Visible = True
            lblLineDetect.Text = "Spurious Entities: " & chkLineDetect
        End If
    End Sub

#Region "Export Layer Data To Excel"
    ''' <summary>
    ''' Marshal.ReleaseComObject returns the remaining reference count, so looping until it reaches
    ''' 0 drops every reference this process holds. Any exception is caught, so the calling cleanup
    ''' goes on to the next object.
    ''' </summary>
    Private Sub ReleaseComObject(ByVal obj As Object)
        'https://forums.autodesk.com/t5/net/release-excel-object/td-p/5970659
        Dim i As Integer = 0
        Try
            Do
                i = System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            Loop While i > 0
        Catch myException As Exception
            obj = Nothing
        End Try
    End Sub
    Private Sub CloseLayerDataTemplate()
        ' Collecting and waiting for finalizers first lets the runtime release the wrappers of
        ' unnamed intermediates, such as Range and Sheets, before the named objects are released.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' Objects are released from child to parent. Quit is never called, so the visible workbook
        ' stays open for the user.
        ReleaseComObject(xlWorkSheet)
        ReleaseComObject(xlWorkBook)
        ReleaseComObject(xlApp)
    End Sub

    Private Sub cmdExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportToExcel.Click
        xlApp = New Microsoft.Office.Interop.Excel.Application
        ' The path is built by plain concatenation, so Melmedor_Temp_Path must end with a
        ' separator. Sheets(name) fails if the workbook lacks either sheet used below.
        xlWorkBook = xlApp.Workbooks.Open(Melmedor_Temp_Path & Compliant_Data)

        ' Turning off alerts stops Excel prompts from interrupting the automated writes.
        xlApp.DisplayAlerts = False
        xlApp.Visible = True

        ' select data sheet
        xlSheetName = "Layer Data"
        xlWorkSheet = xlWorkBook.Sheets(xlSheetName)
        xlWorkSheet.Select()
        ' activate data sheet
        xlWorkSheet.Activate()
        ' maximize Excel Window
        xlApp.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMaximized

        xlWorkSheet.Range("B3").Value = txtDrawingName.Text.ToString
        xlWorkSheet.Range("B4").Value = txtDrawingVersion.Text.ToString
        xlWorkSheet.Range("B5").Value = dicMelmedorDrawingInfo(2).ToString

        ' Counts are written as text. B11 to B14 and E8 to E11 both take the same drawing counts.
        xlWorkSheet.Range("B8").Value = TotalMasterLayers.ToString
        xlWorkSheet.Range("B9").Value = TotalDWGLayers.ToString
        xlWorkSheet.Range("B10").Value = CompliantLayer.ToString
        xlWorkSheet.Range("B11").Value = DrgMissingLayer.ToString
        xlWorkSheet.Range("B12").Value = DrgColorMisMatch.ToString
        xlWorkSheet.Range("B13").Value = DrgLineTypeMisMatch.ToString
        xlWorkSheet.Range("B14").Value = DrgLineWtMisMatch.ToString
        xlWorkSheet.Range("B15").Value = NewLayer.ToString
        ' On this sheet, a failed version check colours B3 and B4, and any nonzero drawing count
        ' colours its own cell. ColorTranslator.ToOle converts to the colour format Excel's
        ' Interior.Color expects.
        If blnFinalVersion = False Then
            xlWorkSheet.Range("B3").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
            xlWorkSheet.Range("B4").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
        End If

        If DrgMissingLayer > 0 Then
            xlWorkSheet.Range("B11").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
        End If
        If DrgColorMisMatch > 0 Then
            xlWorkSheet.Range("B12").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
        End If
        If DrgLineTypeMisMatch > 0 Then
            xlWorkSheet.Range("B13").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
        End If
        If DrgLineWtMisMatch > 0 Then
            xlWorkSheet.Range("B14").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
        End If
        If NewLayer > 0 Then
            xlWorkSheet.Range("B15").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
        End If

        '------------------------
        ' DWG CHECK
        '------------------------
        xlWorkSheet.Range("E8").Value = DrgMissingLayer.ToString
        xlWorkSheet.Range("E9").Value = DrgColorMisMatch.ToString
        xlWorkSheet.Range("E10").Value = DrgLineTypeMisMatch.ToString
        xlWorkSheet.Range("E11").Value = DrgLineWtMisMatch.ToString

        '------------------------
        'Select BLOCK Data SHEET
        '------------------------
        xlSheetName = "Block Data"
        ' The drawing details are repeated on the block sheet. Its block counts come from the most
        ' recent grid fill.
        xlWorkSheet = xlWorkBook.Sheets(xlSheetName)
        xlWorkSheet.Select()
        xlWorkSheet.Activate()
        xlApp.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMaximized

        xlWorkSheet.Range("B3").Value = txtDrawingName.Text.ToString
        xlWorkSheet.Range("B4").Value = txtDrawingVersion.Text.ToString
        xlWorkSheet.Range("B5").Value = dicMelmedorDrawingInfo(2).ToString
        ' On this sheet the highlighted cells are B4 and B5, not B3 and B4 as on the layer sheet.
        If blnFinalVersion = False Then
            xlWorkSheet.Range("B4").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
            xlWorkSheet.Range("B5").Interior.Color = ColorTranslator.ToOle(Color.IndianRed)
        End If

        xlWorkSheet.Range("B8").Value = blkTemplateCount.ToString
        xlWorkSheet.Range("B9").Value = blkMissing.ToString
        xlWorkSheet.Range("B10").Value = lstInUse_DWG_Blocks.Count.ToString
        xlWorkSheet.Range("B11").Value = blkNewCount.ToString

        'Clean UP Excel
        xlWorkSheet = xlWorkBook.Sheets("Layer Data")
        ' Layer Data is selected again so that it is the sheet in front when the user sees the
        ' workbook.
        xlWorkSheet.Select()
        xlWorkSheet.Activate()
        ' Releasing here drops this process's references only. The workbook and the Excel window
        ' stay open.
        CloseLayerDataTemplate()
    End Sub
#End Region

End Class
