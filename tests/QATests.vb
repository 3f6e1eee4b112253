Imports System.Drawing
Imports System.Reflection
Imports Autodesk.AutoCAD.ApplicationServices
Imports ClosedXML.Excel

''' <summary>The DWG_Compare command on tests/data/Sample.dwg, its QA dialog answered as a user would.</summary>
Public Class QATests
    ''' <summary>What the dialog shows against the MSP template, in the order Shown gives it.</summary>
    Private Shared ReadOnly Msp As String() = {
        "0 > GOOD TO GO", "CENTER > LINE TYPE NON COMPLIANCE", "DOOR > LAYER COLOR NON COMPLIANCE", "EXTRA > NEW LAYER FOUND",
        "GRID > MISSING LAYER", "ROAD > GOOD TO GO", "TEXT > LAYER COLOR NON COMPLIANCE", "WALL > GOOD TO GO",
        "CUSTOM > New Block", "NORTH > GOOD TO GO", "TITLE > Missing Block",
        "7", "7", "3", "1", "1", "0", "0", "1",
        "Missing Layer In Table: 1", "Color Mis Match In Table: 1", "Line Type Mis Match In Table: 1", "Line Weight Mis Match In Table: 0",
        "SDMP Template Count: 2", "Blocks Missing: 1", "NEW Blocks(Table): 1", "Blocks In Drawing: 2"}

    Private Shared Sub DWG_Compare(answer As Action(Of Form))
        ' The drawing becomes the active document before the command runs, as the host does; the
        ' answer then checks the QA dialog, and cmdClose shuts it so ShowDialog returns.
        Core.Application.DocumentManager.Open(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "Sample.dwg"))
        Ui.Answer(Sub() Call New clsMelmedorCommands().DWG_Compare(), Sub(qa)
                                                                     answer(qa)
                                                                     Click(qa, "cmdClose")
                                                                 End Sub)
    End Sub

    ''' <summary>The layer grid, the block grid, the count boxes, then the labels.</summary>
    Private Shared Function Shown(qa As Form) As String()
        ' Layer rows, block rows, then eight count boxes and eight labels, in the order the Msp
        ' array lists them.
        Return Rows(Find(Of DataGridView)(qa, "dgvLayers")).Concat(Rows(Find(Of DataGridView)(qa, "dgvMSPBlock"))).Concat(
            {"txtMasterLayerCount", "txtDWGLayerCount", "txtLayerCompliant", "txtLYR_DRG_Missing", "txtLYR_DRG_BAD_Color",
             "txtLYR_DRG_BAD_LineTyp", "txtLYR_DRG_BAD_LineWt", "txtNewLayer", "lblLYR_TBL_Missing", "lblLYR_TBL_BAD_Color",
             "lblLYR_TBL_BAD_LineTyp", "lblLYR_TBL_BAD_LineWt", "lblBlocksTotal", "lblMissingBlocks", "lblBlocksNewBlocks",
             "lblBlockCountInDrg"}.Select(Function(name) Find(Of Control)(qa, name).Text)).ToArray()
    End Function

    <Fact>
    Public Sub DWG_Compare_ChecksTheDrawingAgainstTheMspTemplate()
        DWG_Compare(Sub(qa)
                        Assert.Equal("Sample.dwg", Find(Of TextBox)(qa, "txtDrawingName").Text)
                        Dim version = Find(Of TextBox)(qa, "txtDrawingVersion")
                        ' Built from the version name and code the command stored, with AC1032
                        ' mapping to AutoCAD 2018.
                        Assert.Equal("AutoCAD 2018, (AC1032)", version.Text)
                        ' The error provider is read by reflection because it is a non-public
                        ' instance property of the form.
                        Dim errors = CType(qa.GetType().GetProperty("err_MSP_Layers", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(qa), ErrorProvider)
                        Assert.Equal("WRONG VERSION", errors.GetError(version))
                        Dim spurious = Find(Of Label)(qa, "lblLineDetect")
                        Assert.True(spurious.Visible)
                        ' Sample.dwg holds one 3D polyline and one line; the label puts
                        ' Search3D_Poly's message after its own prefix.
                        Assert.Equal("Spurious Entities: 3DPolyline (1Off) and Line (1Off) Detected.", spurious.Text)
                        ' With the MSP template both layer counts are 7, since the template lacks
                        ' EXTRA and the drawing lacks GRID; 0, ROAD and WALL are the 3 good ones.
                        Assert.Equal(Msp, Shown(qa))
                    End Sub)
    End Sub

    <Fact>
    Public Sub DesignType_Spaces_RedoesGridsAndCountsAgainstThatTemplate()
        DWG_Compare(Sub(qa)
                        Dim designType = Find(Of ComboBox)(qa, "cboDesignType")
                        designType.SelectedItem = "SPACES"
                        Assert.Equal("SPACES Layers", Find(Of TabControl)(qa, "tabMSP_DATA").TabPages(0).Text)
                        ' Against the Spaces template: 5 template layers (0, DOOR, ROOM, TEXT,
                        ' WALL), 7 in the drawing, 3 good (0, DOOR, WALL) and 3 new (CENTER,
                        ' EXTRA, ROAD).
                        Dim spaces = {"0 > GOOD TO GO", "CENTER > NEW LAYER FOUND", "DOOR > GOOD TO GO", "EXTRA > NEW LAYER FOUND",
                                      "ROAD > NEW LAYER FOUND", "ROOM > MISSING LAYER", "TEXT > LAYER COLOR NON COMPLIANCE", "WALL > GOOD TO GO",
                                      "CUSTOM > New Block", "NORTH > GOOD TO GO", "ROOM_TAG > Missing Block", "SEAT > Missing Block",
                                      "5", "7", "3", "1", "1", "0", "0", "3",
                                      "Missing Layer In Table: 1", "Color Mis Match In Table: 0", "Line Type Mis Match In Table: 0", "Line Weight Mis Match In Table: 1",
                                      "SDMP Template Count: 3", "Blocks Missing: 2", "NEW Blocks(Table): 1", "Blocks In Drawing: 2"}
                        Assert.Equal(spaces, Shown(qa))
                        ' The rebuilt grid's template layers keep a grey tick box that changes nothing.
                        ClickCell(Find(Of DataGridView)(qa, "dgvLayers"), 0, 2)
                        Assert.Equal(spaces, Shown(qa))

                        designType.SelectedItem = "MSP"
                        Assert.Equal("MSP Layers", Find(Of TabControl)(qa, "tabMSP_DATA").TabPages(0).Text)
                        ' Switching back gives exactly the MSP figures again, so the grids and
                        ' counts are rebuilt, not added to.
                        Assert.Equal(Msp, Shown(qa))
                    End Sub)
    End Sub

    <Fact>
    Public Sub LayerOverride_OnANewLayer_MovesItBetweenNewAndCompliant()
        DWG_Compare(Sub(qa)
                        Dim grid = Find(Of DataGridView)(qa, "dgvLayers")
                        ' The one row whose status in column 1 is NEW LAYER FOUND is EXTRA; column
                        ' 2 holds the tick box.
                        Dim extra = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(1).Value = "NEW LAYER FOUND").Index
                        Dim counts = Function() {Find(Of TextBox)(qa, "txtLayerCompliant").Text, Find(Of TextBox)(qa, "txtNewLayer").Text}
                        ClickCell(grid, extra, 2)
                        ' Ticking moves EXTRA from new to compliant, so 3 and 1 become 4 and 0;
                        ' unticking undoes it.
                        Assert.Equal({"4", "0"}, counts())
                        ClickCell(grid, extra, 2)
                        Assert.Equal({"3", "1"}, counts())
                        ' A template layer's tick box is grey, and a click on it changes nothing.
                        ClickCell(grid, 0, 2)
                        Assert.Equal({"3", "1"}, counts())
                    End Sub)
    End Sub

    <Fact>
    Public Sub Export_WritesTheCountsIntoCompliantData()
        ' The export writes into the Compliant_Data.xlsx copy that DWG_Compare put in the temp
        ' folder, so the test reads it from there after the dialog closes.
        DWG_Compare(Sub(qa) Click(qa, "cmdExportToExcel"))
        Using book As New XLWorkbook(Melmedor_Temp_Path & Compliant_Data)
            Dim layers = book.Worksheet("Layer Data")
            ' B8 to B15 hold the eight counts in the dialog's order, 7, 7, 3, 1, 1, 0, 0, 1; E8 to
            ' E11 hold four more.
            Assert.Equal({"Sample.dwg", "AutoCAD 2018, (AC1032)", "AC1032", "7", "7", "3", "1", "1", "0", "0", "1", "1", "1", "0", "0"},
                         {"B3", "B4", "B5", "B8", "B9", "B10", "B11", "B12", "B13", "B14", "B15", "E8", "E9", "E10", "E11"}.Select(Function(a) layers.Cell(a).GetString()))
            ' Filled red are the name and version name cells and the three counts of 1, for
            ' missing, colour and new layers; the zero counts and the 3 compliant stay plain.
            Assert.Equal({"B3", "B4", "B11", "B12", "B15"}, Marked(layers))
            Dim blocks = book.Worksheet("Block Data")
            Assert.Equal({"Sample.dwg", "AutoCAD 2018, (AC1032)", "AC1032", "2", "1", "2", "1"},
                         {"B3", "B4", "B5", "B8", "B9", "B10", "B11"}.Select(Function(a) blocks.Cell(a).GetString()))
            ' On the block sheet only the version name and version code, B4 and B5, are marked.
            Assert.Equal({"B4", "B5"}, Marked(blocks))
        End Using
    End Sub

    Private Shared Function Marked(sheet As IXLWorksheet) As String()
        ' Colours are compared as ARGB integers, so a fill set from an OLE colour value still
        ' matches IndianRed.
        Return sheet.CellsUsed(XLCellsUsedOptions.All).Where(Function(c) c.Style.Fill.BackgroundColor.Color.ToArgb() = Color.IndianRed.ToArgb()).
            Select(Function(c) c.Address.ToStringRelative()).ToArray()
    End Function
End Class
