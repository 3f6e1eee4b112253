Imports System.IO
Imports Autodesk.AutoCAD.Runtime

''' <summary>
''' The commands that AutoCAD runs once the plug-in is loaded.
''' </summary>
Public Class clsMelmedorCommands
    ''' <summary>
    ''' Keys are the six-character codes a drawing file starts with; a code not listed here shows as
    ''' "Unknown" at the lookup below.
    ''' </summary>
    Private Shared ReadOnly dicReleaseNames As New Dictionary(Of String, String) From {
        {"AC1032", "AutoCAD 2018"}, {"AC1027", "AutoCAD 2013"}, {"AC1024", "AutoCAD 2010"}, {"AC1021", "AutoCAD 2007"},
        {"AC1018", "AutoCAD 2004"}, {"AC1015", "AutoCAD 2000"}, {"AC1014", "AutoCAD R14"}}

    <CommandMethod("DWG_Compare")>
    Public Sub DWG_Compare()
        ' acDoc must hold the active document by the time the version is read below.
        clsMelmedorCommon.getAutoCADActiveDocument()
        ' CreateDirectory does nothing when the folder already exists, and WriteAllBytes
        ' overwrites, so each run starts from fresh copies of both templates and of the export
        ' workbook.
        Directory.CreateDirectory(Melmedor_Temp_Path)
        File.WriteAllBytes(Melmedor_Temp_Path & "AutoCAD_MSP_Template.dwt", My.Resources.AutoCAD_MSP_Template)
        File.WriteAllBytes(Melmedor_Temp_Path & "Spaces_Template.dwt", My.Resources.Spaces_Template)
        File.WriteAllBytes(Melmedor_Temp_Path & Compliant_Data, My.Resources.Compliant_Data)
        For Each DWT_Template In {"AutoCAD_MSP_Template.dwt", "Spaces_Template.dwt"}
            clsMelmedorCommon.Populate_MSP_Layers(Melmedor_Temp_Path & DWT_Template)
            clsMelmedorCommon.Populate_MSP_Block(Melmedor_Temp_Path & DWT_Template)
        Next

        ' A drawing file begins with its version code.
        Dim bytVersion(5) As Byte
        ' ReadWrite sharing lets the read succeed while another handle has the drawing open for
        ' writing.
        Using fs As New FileStream(acDoc.Name, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            fs.Read(bytVersion, 0, bytVersion.Length)
        End Using
        Dim strVersion As String = Text.Encoding.ASCII.GetString(bytVersion)
        dicMelmedorDrawingInfo(0) = Path.GetFileName(acDoc.Name)
        ' For example "AC1032" gives "AutoCAD 2018"; the dialog shows both, as "AutoCAD 2018,
        ' (AC1032)".
        dicMelmedorDrawingInfo(1) = If(dicReleaseNames.ContainsKey(strVersion), dicReleaseNames(strVersion), "Unknown")
        dicMelmedorDrawingInfo(2) = strVersion

        Using frm As New frmSpatial_Data_QA
            frm.ShowDialog()
        End Using
    End Sub

    <CommandMethod("Rename_File")>
    Public Sub Rename_File()
        Using frm As New frmFileRename
            frm.ShowDialog()
        End Using
    End Sub
End Class
