' Registers the CADCASSMB command, which creates a panel form and shows it without blocking.
Imports Autodesk.AutoCAD.Runtime

Public Class Commands
    <CommandMethod("CADCASSMB")> _
    Public Sub ShowPanel()
        '显示面板
        Dim panel As New CADCASSMB
        panel.Show()
    End Sub
End Class
