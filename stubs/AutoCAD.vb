' Stand-in for the CAD program's .NET API, which can't be had here: only the members that the
' plug-in calls. SendStringToExecute writes the text it receives to standard output as one line.
Namespace Autodesk.AutoCAD.ApplicationServices
    Public Class Application
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection
    End Class

    Public Class DocumentCollection
        Public ReadOnly Property MdiActiveDocument As New Document
    End Class

    Public Class Document
        Public Sub SendStringToExecute(ByVal command As String, ByVal activate As Boolean, ByVal wrapUpInactiveDoc As Boolean, ByVal echoCommand As Boolean)
            Console.WriteLine(command)
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.DatabaseServices
End Namespace

Namespace Autodesk.AutoCAD.EditorInput
End Namespace

Namespace Autodesk.AutoCAD.Runtime
    <AttributeUsage(AttributeTargets.Method)>
    Public Class CommandMethodAttribute
        Inherits Attribute

        Public Sub New(ByVal globalName As String)
            Me.GlobalName = globalName
        End Sub

        Public ReadOnly Property GlobalName As String
    End Class
End Namespace
