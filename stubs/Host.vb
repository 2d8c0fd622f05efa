' Stand-in for the CAD program's command line: loads the plug-in assembly named first, runs the
' method whose CommandMethod name is the command named second, and keeps a Windows Forms message
' loop running until the last open form closes.
Imports System.Reflection
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Runtime

Public Module Host
    <STAThread()>
    Sub Main(ByVal args() As String)
        RunCommand(Assembly.LoadFrom(args(0)), args(1))
        AddHandler Application.Idle, Sub()
                                         If Application.OpenForms.Count = 0 Then Application.ExitThread()
                                     End Sub
        Application.Run()
    End Sub

    Public Sub RunCommand(ByVal plugIn As Assembly, ByVal name As String)
        For Each t As Type In plugIn.GetTypes()
            For Each m As MethodInfo In t.GetMethods()
                Dim command As CommandMethodAttribute = Attribute.GetCustomAttribute(m, GetType(CommandMethodAttribute))
                If command IsNot Nothing AndAlso command.GlobalName = name Then
                    m.Invoke(If(m.IsStatic, Nothing, Activator.CreateInstance(t)), Nothing)
                End If
            Next
        Next
    End Sub
End Module
