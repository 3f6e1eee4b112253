Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Microsoft.Office.Interop

''' <summary>
''' The state that clsMelmedorCommon and the dialogs share.
''' </summary>
Public Module modMelmedorCommon
    ''' <summary>
    ''' Module fields exist once for the whole plug-in, so the commands, clsMelmedorCommon and the
    ''' dialogs all see one drawing and one set of lists, and a later run reuses them.
    ''' </summary>
    Public acDoc As Document
    Public acED As Editor
    Public acDB As Database

    Public dicActive_DWG_Layers As Dictionary(Of String, List(Of String))
    Public dicDrg_Table_Layers As Dictionary(Of String, List(Of String))
    Public dicMSP_Layer_Names As Dictionary(Of String, List(Of String))
    Public dicSpaces_Layer_Names As Dictionary(Of String, List(Of String))
    Public lstMSP_DWT_Block_Names As List(Of String)
    Public lstSpaces_DWT_Block_Names As List(Of String)
    Public lstActive_DWG_Blocks As List(Of String)
    Public lstInUse_DWG_Blocks As List(Of String)

    ''' <summary>0 the drawing's name, 1 its version name, 2 its version code.</summary>
    Public dicMelmedorDrawingInfo As New Dictionary(Of Integer, String)

    Public xlApp As Excel.Application
    Public xlWorkBook As Excel.Workbook
    Public xlWorkSheet As Excel.Worksheet
    Public xlSheetName As String

    ''' <summary>
    ''' Ends in a separator so a file name can be appended with &amp;, giving for example
    ''' &lt;temp&gt;\Melmedor\Spaces_Template.dwt.
    ''' </summary>
    Public Melmedor_Temp_Path As String = Path.Combine(Path.GetTempPath(), "Melmedor") & Path.DirectorySeparatorChar
    ''' <summary>
    ''' Only a file name: callers join it to Melmedor_Temp_Path, where DWG_Compare writes the
    ''' workbook.
    ''' </summary>
    Public Const Compliant_Data As String = "Compliant_Data.xlsx"
End Module
