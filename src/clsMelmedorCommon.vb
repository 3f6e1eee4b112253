' Reads layer and block information from the active AutoCAD drawing and from template files on
' disk into shared collections that other code compares. Every method stores its result in a
' shared field declared outside this class, and the two functions also return that collection.
' getAutoCADActiveDocument refreshes the shared acDoc, acED and acDB fields, and most methods call
' it first. CheckActiveDrawingBlockTable does not call it, so it relies on an earlier call having
' set acDoc and acDB. Template contents are routed to MSP or Spaces fields by matching the
' template path.
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Public Class clsMelmedorCommon
    ''' <summary>
    ''' Updates the shared fields only when a document is active; otherwise, or on an exception that
    ''' is swallowed here, the previous values stay in place.
    ''' </summary>
    Public Shared Sub getAutoCADActiveDocument()
        Try
            acDoc = Core.Application.DocumentManager.MdiActiveDocument
            If acDoc IsNot Nothing Then
                acED = acDoc.Editor
                acDB = acDoc.Database
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds a per-layer record of upper-cased entity color, linetype and lineweight from every
    ''' entity in the drawing, keyed by layer name.
    ''' </summary>
    Public Shared Function Active_Object_Layers()
        dicActive_DWG_Layers = New Dictionary(Of String, List(Of String))
        Try
            getAutoCADActiveDocument()
            Using acDoc.LockDocument
                Using acTrans As Transaction = acDB.TransactionManager.StartTransaction
                    ' DXF group code 0 with the wildcard "*" matches every entity type, so
                    ' SelectAll returns all entities in the drawing.
                    Dim acTypValAr As TypedValue() = New TypedValue(0) {New TypedValue(0, "*")}
                    Dim acSelFtr As SelectionFilter = New SelectionFilter(acTypValAr)
                    Dim aceSelSetRes As PromptSelectionResult = acED.SelectAll(acSelFtr)
                    If aceSelSetRes.Status = PromptStatus.OK Then
                        Dim aceSelSet As SelectionSet = aceSelSetRes.Value
                        For Each acObjID As ObjectId In aceSelSet.GetObjectIds
                            ' The third argument opens erased objects as well, so the loop does
                            ' not fail on an id whose entity has been erased.
                            Dim acEnt As Entity = acTrans.GetObject(acObjID, OpenMode.ForRead, True)
                            Dim strLayerName As String = acEnt.Layer
                            Dim lstColorLntpLnWt As New List(Of String)
                            lstColorLntpLnWt.Add(UCase(acEnt.Color.ToString))
                            lstColorLntpLnWt.Add(UCase(acEnt.Linetype.ToString))
                            lstColorLntpLnWt.Add(UCase(acEnt.LineWeight.ToString))

                            ' The first entity on a layer always sets the entry; a later entity
                            ' replaces it only if at least one of its three values is not BYLAYER.
                            If dicActive_DWG_Layers.ContainsKey(strLayerName) = False Then
                                dicActive_DWG_Layers.Add(strLayerName, lstColorLntpLnWt)
                            Else
                                ' Example: the first entity on layer A is all BYLAYER, and a later
                                ' one has color 1 and BYLAYER elsewhere, so A ends up as that
                                ' later entity's values; among several such entities, the last one
                                ' seen wins.
                                If lstColorLntpLnWt(0) <> "BYLAYER" Or lstColorLntpLnWt(1) <> "BYLAYER" Or lstColorLntpLnWt(2) <> "BYLAYER" Then dicActive_DWG_Layers(strLayerName) = lstColorLntpLnWt
                            End If
                        Next
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' On failure the partly filled dictionary is still returned below.
            MsgBox(ex.Message)
        End Try
        Return dicActive_DWG_Layers
    End Function
    ''' <summary>
    ''' Collects each layer table record's color, linetype name and lineweight from the active
    ''' drawing; unlike Active_Object_Layers, these strings are not upper-cased.
    ''' </summary>
    Public Shared Function Active_Drg_Layers()
        dicDrg_Table_Layers = New Dictionary(Of String, List(Of String))
        Try
            getAutoCADActiveDocument()
            Using acDoc.LockDocument
                Using acTrans As Transaction = acDB.TransactionManager.StartTransaction
                    Dim acLyrTbl As LayerTable = acTrans.GetObject(acDB.LayerTableId, OpenMode.ForRead)
                    For Each acObjID As ObjectId In acLyrTbl
                        Dim strLayerName As String = String.Empty
                        Dim lstColorLntpLnWt As New List(Of String)
                        ' The linetype is read through LinetypeObjectId because the layer record
                        ' stores a reference rather than a name.
                        Dim acLyrTblRec As LayerTableRecord = TryCast(acTrans.GetObject(acObjID, OpenMode.ForRead), LayerTableRecord)
                        strLayerName = acLyrTblRec.Name
                        lstColorLntpLnWt.Add(acLyrTblRec.Color.ToString())
                        Dim acLinTblRec As LinetypeTableRecord = TryCast(acTrans.GetObject(acLyrTblRec.LinetypeObjectId, OpenMode.ForRead), LinetypeTableRecord)
                        lstColorLntpLnWt.Add(acLinTblRec.Name.ToString())
                        lstColorLntpLnWt.Add(acLyrTblRec.LineWeight.ToString)
                        ' Layer names are unique within a layer table, so Add does not hit
                        ' duplicate keys here.
                        dicDrg_Table_Layers.Add(strLayerName, lstColorLntpLnWt)
                    Next
                    acTrans.Commit()
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return dicDrg_Table_Layers
    End Function
    ''' <summary>
    ''' Loads the layer table of a template file into a name-sorted dictionary and stores it in the
    ''' MSP or Spaces field, chosen by the file name.
    ''' </summary>
    Public Shared Sub Populate_MSP_Layers(ByVal DWT_Template As String)
        Dim dicLayerProperties As New Dictionary(Of String, List(Of String))

        Try
            getAutoCADActiveDocument()
            ' A missing file raises an exception whose message is shown by the handler below; the
            ' empty dictionary is then still routed to the shared field.
            If File.Exists(DWT_Template) = False Then Throw New Exception("DWT MISSING")
            Using acDoc.LockDocument
                ' ReadDwgFile replaces the default contents of this side database, so the active
                ' drawing's database is never read here.
                Using db As Database = New Database(True, False)
                    db.ReadDwgFile(DWT_Template, System.IO.FileShare.Read, False, "")
                    Using acTrans As Transaction = db.TransactionManager.StartTransaction
                        Dim acLyrTbl As LayerTable = acTrans.GetObject(db.LayerTableId, OpenMode.ForRead)
                        For Each acObjID As ObjectId In acLyrTbl
                            Dim strLayerName As String = String.Empty
                            Dim lstColorLntpLnWt As New List(Of String)
                            Dim acLyrTblRec As LayerTableRecord = TryCast(acTrans.GetObject(acObjID, OpenMode.ForRead, False), LayerTableRecord)
                            strLayerName = acLyrTblRec.Name
                            lstColorLntpLnWt.Add(acLyrTblRec.Color.ToString())
                            Dim acLinTblRec As LinetypeTableRecord = TryCast(acTrans.GetObject(acLyrTblRec.LinetypeObjectId, OpenMode.ForRead), LinetypeTableRecord)
                            lstColorLntpLnWt.Add(acLinTblRec.Name.ToString())
                            lstColorLntpLnWt.Add(acLyrTblRec.LineWeight.ToString)
                            dicLayerProperties.Add(strLayerName, lstColorLntpLnWt)
                        Next
                        acTrans.Commit()

                        'SORT
                        Dim lstLayerNames As List(Of String) = dicLayerProperties.Keys.ToList
                        ' Keys are sorted and reinserted in that order so the dictionary's
                        ' enumeration lists layers alphabetically.
                        lstLayerNames.Sort()
                        Dim dicSortedLayers As New Dictionary(Of String, List(Of String))
                        For Each key As String In lstLayerNames
                            dicSortedLayers.Add(key, dicLayerProperties(key))
                        Next
                        dicLayerProperties.Clear()
                        dicLayerProperties = dicSortedLayers

                    End Using
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The assignment runs even after an error, storing whatever was collected; a path matching
        ' neither name leaves both fields unchanged.
        If DWT_Template.Contains("AutoCAD_MSP_Template.dwt") Then
            dicMSP_Layer_Names = dicLayerProperties
        ElseIf DWT_Template.Contains("Spaces_Template.dwt") Then
            dicSpaces_Layer_Names = dicLayerProperties
        End If
    End Sub
    ''' <summary>
    ''' Collects the names of all non-layout block definitions in a template file, sorted, and
    ''' routes them like Populate_MSP_Layers.
    ''' </summary>
    Public Shared Sub Populate_MSP_Block(ByVal DWT_Template As String)
        Dim lstBlocks As New List(Of String)
        Try
            ' A database built with no defaults and no document association only serves as a
            ' container for ReadDwgFile; unlike Populate_MSP_Layers, there is no file check or
            ' document lock.
            Using db As Database = New Database(False, True)
                db.ReadDwgFile(DWT_Template, System.IO.FileShare.Read, False, "")
                Using acTrans As Transaction = db.TransactionManager.StartTransaction
                    Dim acBlkTbl As BlockTable = acTrans.GetObject(db.BlockTableId, OpenMode.ForRead)
                    For Each acObjID As ObjectId In acBlkTbl
                        Dim acBlkTblRec As BlockTableRecord
                        acBlkTblRec = acTrans.GetObject(acObjID, OpenMode.ForRead)
                        ' IsLayout excludes the model space and paper space records, so only block
                        ' definitions remain.
                        If acBlkTblRec.IsLayout = False Then lstBlocks.Add(acBlkTblRec.Name.ToString)
                    Next
                    acTrans.Commit()
                    lstBlocks.Sort()
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If DWT_Template.Contains("AutoCAD_MSP_Template.dwt") Then
            lstMSP_DWT_Block_Names = lstBlocks
        ElseIf DWT_Template.Contains("Spaces_Template.dwt") Then
            lstSpaces_DWT_Block_Names = lstBlocks
        End If
    End Sub
    ''' <summary>
    ''' Lists every non-layout block definition of the active drawing, in table order, with no
    ''' sorting and no error handling.
    ''' </summary>
    Public Shared Sub CheckActiveDrawingBlockTable()
        lstActive_DWG_Blocks = New List(Of String)
        ' acDoc and acDB must already have been set by getAutoCADActiveDocument through another
        ' method, because this method does not refresh them.
        Using acDoc.LockDocument
            Using acTrans As Transaction = acDB.TransactionManager.StartTransaction
                Dim acBlkTbl As BlockTable = acTrans.GetObject(acDB.BlockTableId, OpenMode.ForRead)
                For Each acObjID As ObjectId In acBlkTbl
                    Dim acBlkTblRec As BlockTableRecord
                    acBlkTblRec = acTrans.GetObject(acObjID, OpenMode.ForRead)
                    If acBlkTblRec.IsLayout = False Then lstActive_DWG_Blocks.Add(acBlkTblRec.Name.ToString)
                Next
                acTrans.Commit()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Produces a sorted list of the distinct block names referenced by INSERT entities in the
    ''' drawing.
    ''' </summary>
    Public Shared Sub DrawingBlocks_InUse()
        lstInUse_DWG_Blocks = New List(Of String)
        getAutoCADActiveDocument()
        Using acDoc.LockDocument
            Using acTrans As Transaction = acDB.TransactionManager.StartTransaction
                Dim acTypValAr As TypedValue() = New TypedValue(0) {New TypedValue(0, "INSERT")}
                Dim acSelFtr As SelectionFilter = New SelectionFilter(acTypValAr)
                Dim aceSelSetRes As PromptSelectionResult = acED.SelectAll(acSelFtr)
                If aceSelSetRes.Status = PromptStatus.OK Then
                    Dim aceSelSet As SelectionSet = aceSelSetRes.Value
                    For Each acObjID As ObjectId In aceSelSet.GetObjectIds
                        ' The last two arguments open erased entities and entities on locked
                        ' layers without raising an exception.
                        Dim acBlkRef As BlockReference = acTrans.GetObject(acObjID, OpenMode.ForRead, True, True)
                        ' Contains keeps each block name once, however many references share it.
                        If lstInUse_DWG_Blocks.Contains(acBlkRef.Name) = False Then
                            lstInUse_DWG_Blocks.Add(acBlkRef.Name)
                        End If
                    Next
                End If
                acTrans.Commit()
            End Using
        End Using
        lstInUse_DWG_Blocks.Sort()
    End Sub
    ''' <summary>
    ''' Counts 3D polylines and lines and returns a message describing them, or an empty string when
    ''' there are none.
    ''' </summary>
    Public Shared Function Search3D_Poly()
        getAutoCADActiveDocument()

        Dim int3DPoly As Integer = 0
        Dim intLine As Integer = 0
        Dim strMSG_Addition As String = String.Empty
        Using acDoc.LockDocument
            Using acTrans As Transaction = acDB.TransactionManager.StartTransaction
                ' The wildcard filter matches any DXF type name containing LINE or POLYLINE, so
                ' types other than the two counted below are selected too.
                Dim acTypValAr As TypedValue() = New TypedValue(0) {New TypedValue(0, "*LINE*,*POLYLINE*")}
                Dim acSelFtr As SelectionFilter = New SelectionFilter(acTypValAr)
                Dim aceSelSetRes As PromptSelectionResult = acED.SelectAll(acSelFtr)
                If aceSelSetRes.Status = PromptStatus.OK Then
                    Dim aceSelSet As SelectionSet = aceSelSetRes.Value
                    For Each acObjID As ObjectId In aceSelSet.GetObjectIds
                        ' The class name is read from the ObjectId, so entities are counted
                        ' without being opened through the transaction.
                        If acObjID.ObjectClass.Name = "AcDb3dPolyline" Then
                            int3DPoly += 1
                        ElseIf acObjID.ObjectClass.Name = "AcDbLine" Then
                            intLine += 1
                        End If
                    Next
                End If
                acTrans.Commit()


                ' Select Case True runs the first case whose condition holds; with both counts at
                ' zero, no case matches and the message stays empty.
                Select Case True
                    Case int3DPoly > 0 AndAlso intLine > 0
                        strMSG_Addition = "3DPolyline (" & int3DPoly.ToString & "Off) and Line (" & intLine.ToString & "Off) Detected."
                    Case int3DPoly > 0 AndAlso intLine = 0
                        ' Example: two 3D polylines and no lines give "3DPolyline (2 Off)
                        ' Detected."
                        strMSG_Addition = "3DPolyline (" & int3DPoly.ToString & " Off) Detected."
                    Case int3DPoly = 0 AndAlso intLine > 0
                        strMSG_Addition = "Line (" & intLine.ToString & "Off) Detected."
                End Select

            End Using
        End Using
        Return strMSG_Addition
    End Function
End Class
