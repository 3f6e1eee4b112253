Imports Autodesk.AutoCAD.ApplicationServices

''' <summary>Writes drawings in the AutoCAD stand-in's text format (fields here split by spaces).</summary>
Friend Module Drawings
    Function Write(name As String, ParamArray records As String()) As String
        Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
        IO.File.WriteAllLines(file, {"AC1027"}.Concat(records.Select(Function(r) r.Replace(" ", vbTab))))
        Return file
    End Function

    ''' <summary>Opens the drawing as the active document, as the host does.</summary>
    Sub Open(ParamArray records As String())
        Core.Application.DocumentManager.Open(Write("drawing.dwg", records))
    End Sub
End Module
