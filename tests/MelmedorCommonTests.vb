''' <summary>The rules that the QA rests on, through clsMelmedorCommon on the active drawing.</summary>
Public Class MelmedorCommonTests
    ''' <summary>
    ''' Fields, split by spaces here: DXF type, class, layer, colour, linetype, lineweight.
    ''' </summary>
    Private Const Poly As String = "POLYLINE AcDb3dPolyline 0 BYLAYER BYLAYER ByLayer"
    Private Const Line As String = "LINE AcDbLine 0 BYLAYER BYLAYER ByLayer"

    <Fact>
    Public Sub Search3D_Poly_NamesThe3DPolylinesAndLines()
        Open(Poly, Poly, Line, "CIRCLE AcDbCircle 0 BYLAYER BYLAYER ByLayer")
        ' Two 3D polylines and one line are reported and the circle is not; with both kinds the
        ' counts read "(2Off)", with 3D polylines alone "(1 Off)".
        Assert.Equal("3DPolyline (2Off) and Line (1Off) Detected.", clsMelmedorCommon.Search3D_Poly())
        Open(Poly)
        Assert.Equal("3DPolyline (1 Off) Detected.", clsMelmedorCommon.Search3D_Poly())
        Open(Line, "LWPOLYLINE AcDbPolyline 0 BYLAYER BYLAYER ByLayer")
        Assert.Equal("Line (1Off) Detected.", clsMelmedorCommon.Search3D_Poly())
        Open("LWPOLYLINE AcDbPolyline 0 BYLAYER BYLAYER ByLayer")
        ' A 2D polyline (AcDbPolyline) is not reported, and finding nothing gives an empty string.
        Assert.Equal("", clsMelmedorCommon.Search3D_Poly())
        Open("CIRCLE AcDbCircle 0 BYLAYER BYLAYER ByLayer")
        Assert.Equal("", clsMelmedorCommon.Search3D_Poly())
    End Sub

    <Fact>
    Public Sub Active_Object_Layers_KeepsTheFirstEntityUnlessALaterOneOverrides()
        Open("LINE AcDbLine WALL BYLAYER BYLAYER ByLayer",
             "LINE AcDbLine WALL 1 BYLAYER ByLayer",
             "LINE AcDbLine WALL BYLAYER BYLAYER ByLayer",
             "CIRCLE AcDbCircle DOOR BYLAYER Dashed ByLayer",
             "CIRCLE AcDbCircle DOOR BYLAYER BYLAYER ByLayer",
             "ARC AcDbArc GRID BYLAYER BYLAYER ByLayer")
        Dim layers As Dictionary(Of String, List(Of String)) = clsMelmedorCommon.Active_Object_Layers()
        ' WALL takes colour 1 from its second entity, and the third entity's BYLAYER does not
        ' reset it; DOOR's linetype comes back upper-cased as DASHED.
        Assert.Equal({"1", "BYLAYER", "BYLAYER"}, layers("WALL"))
        Assert.Equal({"BYLAYER", "DASHED", "BYLAYER"}, layers("DOOR"))
        Assert.Equal({"BYLAYER", "BYLAYER", "BYLAYER"}, layers("GRID"))
        Assert.Equal(3, layers.Count)
    End Sub

    <Fact>
    Public Sub DrawingBlocks_InUse_ListsEachInsertedBlockOnceSorted()
        Open("INSERT AcDbBlockReference 0 BYLAYER BYLAYER ByLayer TREE",
             "INSERT AcDbBlockReference 0 BYLAYER BYLAYER ByLayer NORTH",
             "INSERT AcDbBlockReference 0 BYLAYER BYLAYER ByLayer TREE", Line)
        ' The result lands in the shared lstInUse_DWG_Blocks, not in a return value; TREE,
        ' inserted twice, appears once.
        clsMelmedorCommon.DrawingBlocks_InUse()
        Assert.Equal({"NORTH", "TREE"}, lstInUse_DWG_Blocks)
    End Sub

    <Fact>
    Public Sub Populate_MSP_Block_LeavesOutLayouts()
        clsMelmedorCommon.Populate_MSP_Block(Write("AutoCAD_MSP_Template.dwt",
            "BLOCK *Model_Space", "BLOCK TREE", "BLOCK *Paper_Space0", "BLOCK NORTH"))
        ' The two layout blocks are dropped and the rest are sorted.
        Assert.Equal({"NORTH", "TREE"}, lstMSP_DWT_Block_Names)
    End Sub
End Class
