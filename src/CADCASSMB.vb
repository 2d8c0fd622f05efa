' The panel fills its tree from a text file in which lines with no hyphen become top-level groups
' and lines with exactly one hyphen become commands under the most recent group. Selecting a
' command sends its first part to the active AutoCAD document. Two timers take turns: Timer1 runs
' while the panel is shown and collapses it into a thin strip once the mouse leaves it near the
' top or left edge, and Timer2 runs while it is collapsed and restores it when the mouse enters
' that strip. The form, TreeView1 and Label2 share m_bDown and m_stPTStart, so a drag started on
' any of them moves the borderless form.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime

Public Class CADCASSMB
    'UI 部分
    Dim m_bDown As Boolean
    ''' <summary>
    ''' Grab point in the client coordinates of whichever control received the MouseDown.
    ''' </summary>
    Dim m_stPTStart As Point
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        '树状菜单点击执行之
        Dim nodeText As String
        ' Group nodes contain no hyphen, so Split gives one part and nothing runs; a node like
        ' "LINE-直线" gives two parts and sends "_LINE ".
        nodeText = TreeView1.SelectedNode.Text
        If nodeText.Split("-"c).Length = 2 Then
            Dim doc As Document = Application.DocumentManager.MdiActiveDocument
            ' The leading underscore asks AutoCAD for the global command name, and the trailing
            ' space acts as Enter so the command starts at once.
            doc.SendStringToExecute("_" & nodeText.Split("-"c)(0) & " ", False, True, True)
        End If

    End Sub


    Private Sub CADCASSMB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '面板窗体的位置自动变换
        With Me.Timer1
            ' Overrides the designer's 1000 ms, so the edge check runs about every 10 ms.
            .Interval = 10
            .Enabled = True
        End With

        With Me.Timer2
            .Interval = 10
            ' Timer2 only runs after Timer1 has collapsed the panel.
            .Enabled = False
        End With
        '窗体的Load事件
        TreeView1.ImageList = Me.ImageList1
        '装入树状菜单
        Dim sr As System.IO.StreamReader
        sr = New System.IO.StreamReader("C:\工具箱\函数库\CSVCOMMAND\netmctx.txt")
        Dim st As String = sr.ReadLine
        Dim i As Integer = -1
        ' ReadLine returns Nothing at end of file, which VB compares equal to "", so reading stops
        ' at the first blank line or at the end.
        While (st <> "")
            ' Lines with two or more hyphens match neither branch and are skipped.
            If st.Split("-"c).Length = 1 Then
                TreeView1.Nodes.Add(st)
                ' Groups show image 0 and commands image 1.
                TreeView1.Nodes.Item(i + 1).ImageIndex = 0
                i = 1 + i
            ElseIf st.Split("-"c).Length = 2 Then
                ' A command is attached to the group at index i, so the file has to list a group
                ' before its first command; i starts at -1 and the first group makes it 0.
                TreeView1.Nodes.Item(i).Nodes.Add(st)
                TreeView1.Nodes.Item(i).LastNode.ImageIndex = 1
            End If
            st = sr.ReadLine

        End While


        ' Closing releases the file, which is read only once, at load.
        sr.Close()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '逐渐自动隐藏
        If Me.Location.Y < 50 Then
            If System.Windows.Forms.Control.MousePosition.X < Me.Location.X Or System.Windows.Forms.Control.MousePosition.X > Me.Location.X + Me.Width Or System.Windows.Forms.Control.MousePosition.Y < Me.Location.Y Or System.Windows.Forms.Control.MousePosition.Y > Me.Location.Y + Me.Height Then
                Me.Location = New Point(Me.Location.X, 3 - Me.Height)
                Timer2.Enabled = True
                Timer1.Enabled = False
                Me.TopMost = True
            End If
        End If
        ' Near the left edge, the form becomes a strip 3 pixels wide at x = -1 that runs almost
        ' the full screen height; on a 1080-pixel screen the height is 1040.
        If Me.Location.X < 50 Then
            If System.Windows.Forms.Control.MousePosition.X < Me.Location.X Or System.Windows.Forms.Control.MousePosition.X > Me.Location.X + Me.Width Or System.Windows.Forms.Control.MousePosition.Y < Me.Location.Y Or System.Windows.Forms.Control.MousePosition.Y > Me.Location.Y + Me.Height Then
                Me.Location = New Point(-1, 0)
                Timer2.Enabled = True
                Timer1.Enabled = False
                Me.Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 40
                Me.Width = 3
                Me.TopMost = True
            End If
        End If
    End Sub


    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        '取消自动隐藏
        If (System.Windows.Forms.Control.MousePosition.X > Me.Location.X And System.Windows.Forms.Control.MousePosition.X < Me.Location.X + Me.Width And System.Windows.Forms.Control.MousePosition.Y > Me.Location.Y) And System.Windows.Forms.Control.MousePosition.Y < Me.Location.Y + Me.Height Then
            Me.Location = New Point(Me.Location.X, 0)
            Timer2.Enabled = False
            Timer1.Enabled = True
            ' Restores the width that the left-edge collapse reduced to 3 and returns control to
            ' Timer1.
            Me.Width = 200
            Me.TopMost = False
        End If
    End Sub

    Private Sub CADCASSMB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        m_bDown = True
        ' Only records the start point; the move itself happens in MouseMove while m_bDown is
        ' true.
        m_stPTStart.X = e.X
        m_stPTStart.Y = e.Y
    End Sub

    Private Sub CADCASSMB_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If Not m_bDown Then
            Exit Sub
        End If
        ' e is relative to a control that moves with the form, so this offset is the cursor travel
        ' since the last move: grab at (10,5), event at (14,5), and the form shifts 4 right.
        Dim offsetX As Integer = e.X - m_stPTStart.X
        Dim offsetY As Integer = e.Y - m_stPTStart.Y
        Me.Left = Me.Left + offsetX
        Me.Top = Me.Top + offsetY
    End Sub

    Private Sub CADCASSMB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' Ends the drag; the same flag is also cleared by the TreeView1 and Label2 handlers.
        m_bDown = False
    End Sub

#Region "Treeview"
    Private Sub TreeView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView1.Click

    End Sub

    ''' <summary>
    ''' Same drag logic as the form's own handlers, so dragging inside the tree also moves the
    ''' panel.
    ''' </summary>
    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        m_bDown = True
        m_stPTStart.X = e.X
        m_stPTStart.Y = e.Y
    End Sub

    Private Sub TreeView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseMove
        If Not m_bDown Then
            Exit Sub
        End If
        Dim offsetX As Integer = e.X - m_stPTStart.X
        Dim offsetY As Integer = e.Y - m_stPTStart.Y
        Me.Left = Me.Left + offsetX
        Me.Top = Me.Top + offsetY
    End Sub

    Private Sub TreeView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
        m_bDown = False
    End Sub
#End Region

#Region "ToolStripMenuItem"
    Private Sub 退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem.Click
        ' Closing the form ends the panel.
        Me.Close()

    End Sub

    Private Sub 全部展开ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部展开ToolStripMenuItem.Click
        Me.TreeView1.ExpandAll()
    End Sub

    Private Sub 全部折叠ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部折叠ToolStripMenuItem.Click
        Me.TreeView1.CollapseAll()
    End Sub
#End Region


#Region "Label2"
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDown
        m_bDown = True
        m_stPTStart.X = e.X
        m_stPTStart.Y = e.Y
    End Sub

    ''' <summary>
    ''' Label2 moves with the form, so the offset arithmetic is the same as for the form itself.
    ''' </summary>
    Private Sub Label2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        If Not m_bDown Then
            Exit Sub
        End If
        Dim offsetX As Integer = e.X - m_stPTStart.X
        Dim offsetY As Integer = e.Y - m_stPTStart.Y
        Me.Left = Me.Left + offsetX
        Me.Top = Me.Top + offsetY
    End Sub

    Private Sub Label2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseUp
        m_bDown = False
    End Sub
#End Region

#Region "ToolStripMenuItem"
    Private Sub 黑色经典ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 黑色经典ToolStripMenuItem.Click
        ' Each preset sets the background of the form and tree and the text colour of the tree and
        ' both labels.
        Me.BackColor = System.Drawing.Color.Black
        Me.TreeView1.BackColor = System.Drawing.Color.Black
        Me.TreeView1.ForeColor = System.Drawing.Color.Lime
        Me.Label1.ForeColor = System.Drawing.Color.Lime
        Me.Label2.ForeColor = System.Drawing.Color.Lime
    End Sub

    Private Sub 红粉佳人ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 红粉佳人ToolStripMenuItem.Click
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.TreeView1.BackColor = System.Drawing.Color.Fuchsia
        Me.TreeView1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label2.ForeColor = System.Drawing.Color.Black
    End Sub

    Private Sub 紫气东来ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 紫气东来ToolStripMenuItem.Click
        Me.BackColor = System.Drawing.Color.DarkViolet
        Me.TreeView1.BackColor = System.Drawing.Color.DarkViolet
        Me.TreeView1.ForeColor = System.Drawing.Color.Aqua
        Me.Label1.ForeColor = System.Drawing.Color.Aqua
        Me.Label2.ForeColor = System.Drawing.Color.Aqua
    End Sub

    Private Sub 蓝色妖姬ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 蓝色妖姬ToolStripMenuItem.Click
        Me.BackColor = System.Drawing.Color.Blue
        Me.TreeView1.BackColor = System.Drawing.Color.Blue
        Me.TreeView1.ForeColor = System.Drawing.Color.White
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label2.ForeColor = System.Drawing.Color.White
    End Sub

    Private Sub 自选背景ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自选背景ToolStripMenuItem.Click
        ' A cancelled dialog leaves the colours unchanged.
        If Me.ColorDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        Me.BackColor = Me.ColorDialog1.Color
        ' The labels have transparent backgrounds, so the form colour shows through them.
        Me.TreeView1.BackColor = Me.ColorDialog1.Color
    End Sub

    Private Sub 自选文字ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自选文字ToolStripMenuItem.Click
        If Me.ColorDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        ' Text colour goes to the tree and both labels; the backgrounds stay as they are.
        Me.TreeView1.ForeColor = Me.ColorDialog1.Color
        Me.Label1.ForeColor = Me.ColorDialog1.Color
        Me.Label2.ForeColor = Me.ColorDialog1.Color
    End Sub
#End Region

End Class
