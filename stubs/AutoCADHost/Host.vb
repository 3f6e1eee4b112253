' Host example, standing in for AutoCAD itself: opens a drawing as the active document, loads a plug-in's
' DLL (as NETLOAD does) and runs the method whose CommandMethod name is the command, as if typed.
' Usage: mono AutoCADHost.exe <plug-in dll> <drawing file> <COMMAND>
Imports System.Reflection
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime

Module Host
    <STAThread>
    Sub Main(args As String())
        Core.Application.DocumentManager.Open(args(1))
        Dim command = Assembly.LoadFrom(args(0)).GetTypes().SelectMany(Function(t) t.GetMethods()).Single(
            Function(m) String.Equals(m.GetCustomAttribute(Of CommandMethodAttribute)()?.GlobalName, args(2), StringComparison.OrdinalIgnoreCase))
        command.Invoke(If(command.IsStatic, Nothing, Activator.CreateInstance(command.DeclaringType)), Nothing)
    End Sub
End Module
