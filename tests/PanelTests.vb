' Tests of the CADCASSMB panel: each writes a command list to a fixed file, opens the panel, then
' drives it through its tree, context menu, mouse events, timers and colour dialog and checks the
' result. Panel builds the form, Tree and Menu find its parts, Mouse raises events, WaitFor pumps
' messages, and Dispose closes every open form after each test. Whatever the panel sends to
' SendStringToExecute is written to Console.Out, so one test swaps that writer to capture it. All
' tests share the one list file and the real cursor position.
Imports System.Reflection
Imports ClassLibrary1

' Each test opens the panel as the start does: the command list under its fixed name in the
' working folder, then a shown CADCASSMB.
Public Class PanelTests
    Implements IDisposable

    ''' <summary>
    ''' Panel and StartCommandOpensThePanel overwrite this file before a form is created; its folder
    ''' must already exist, or WriteAllText throws.
    ''' </summary>
    Const ListFile As String = "C:\工具箱\函数库\CSVCOMMAND\netmctx.txt"

    Private Shared Function Panel(Optional ByVal list As String = "绘图" & vbLf & "LINE-直线" & vbLf & "修改" & vbLf & "MOVE-移动") As CADCASSMB
        IO.File.WriteAllText(ListFile, list)
        Dim form As New CADCASSMB
        form.Show()
        Return form
    End Function

    Private Shared Function Tree(ByVal form As Form) As TreeView
        ' Controls(name) looks a control up by its Name and gives Nothing if none matches.
        Return form.Controls("TreeView1")
    End Function

    Private Shared Function Menu(ByVal form As Form, ByVal text As String) As ToolStripMenuItem
        ' Only top-level items and one level of their drop-downs are searched, and the first exact
        ' text match wins; every item must be a ToolStripMenuItem for the loop's cast to succeed.
        For Each top As ToolStripMenuItem In Tree(form).ContextMenuStrip.Items
            If top.Text = text Then Return top
            For Each item As ToolStripMenuItem In top.DropDownItems
                If item.Text = text Then Return item
            Next
        Next
        Return Nothing
    End Function

    ' Raises a protected mouse event (OnMouseDown, OnMouseMove, OnMouseUp) as a real mouse would.
    Private Shared Sub Mouse(ByVal target As Control, ByVal name As String, ByVal x As Integer, ByVal y As Integer)
        ' The protected On* method is found by reflection; the args describe one left-button click
        ' at (x, y) in the target's client coordinates, with no wheel delta.
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ' Pumps messages, so the panel's timers tick, until the condition holds or two seconds pass.
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        ' Each pass runs DoEvents, so timer ticks are handled between 5 ms sleeps; the final check
        ' means False comes back only if the condition still fails after two seconds.
        Dim until As Date = Now.AddSeconds(2)
        While Not condition() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return condition()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the collection first, because disposing a form removes it from OpenForms
        ' during the loop.
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub StartCommandOpensThePanel()
        IO.File.WriteAllText(ListFile, "绘图")
        ' RunCommand matches the CommandMethod name, and since ShowPanel is not Shared it creates
        ' a Commands instance to call it on.
        Host.RunCommand(GetType(CADCASSMB).Assembly, "CADCASSMB")
        Assert.Single(Application.OpenForms.OfType(Of CADCASSMB).Where(Function(f) f.Visible))
    End Sub

    <Fact>
    Public Sub LoadFillsGroupsAndCommandsUpToTheFirstBlankLine()
        ' Traced: 绘图 starts a group, LINE-直线 and CIRCLE-圆 join it, A-B-C (two hyphens) is expected
        ' to be dropped, 修改 starts a second group with MOVE-移动, and the empty line ends reading,
        ' so 标注 never appears.
        Dim nodes As TreeNodeCollection = Tree(Panel("绘图" & vbLf & "LINE-直线" & vbLf & "A-B-C" & vbLf & "CIRCLE-圆" & vbLf & "修改" & vbLf & "MOVE-移动" & vbLf & vbLf & "标注")).Nodes
        Assert.Equal({"绘图", "修改"}, nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal({"LINE-直线", "CIRCLE-圆"}, nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal({"MOVE-移动"}, nodes(1).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
    End Sub

    <Fact>
    Public Sub SelectingACommandSendsItAndAGroupSendsNothing()
        Dim tree1 As TreeView = Tree(Panel())
        Dim sent As New IO.StringWriter
        Dim out As IO.TextWriter = Console.Out
        Console.SetOut(sent)
        Try
            ' Setting SelectedNode raises the selection event; the LINE node should send "_LINE "
            ' with a trailing space, which WriteLine ends with a newline.
            tree1.SelectedNode = tree1.Nodes(0).Nodes(0)
            Assert.Equal("_LINE " & Environment.NewLine, sent.ToString())
            ' Selecting the group 修改 must send nothing, so the captured text stays the same.
            tree1.SelectedNode = tree1.Nodes(1)
            Assert.Equal("_LINE " & Environment.NewLine, sent.ToString())
        Finally
            ' Restoring the writer in Finally means a failed assertion still leaves later output
            ' going to the real console.
            Console.SetOut(out)
        End Try
    End Sub

    <Fact>
    Public Sub TopEdgeHidesWhenTheMouseLeavesAndComesBackOverTheStrip()
        Dim form As CADCASSMB = Panel()
        Cursor.Position = New Point(900, 900)
        form.Location = New Point(300, 10)
        ' From 10 px below the top edge, the form should slide up until 3 px remain; for example,
        ' a 400 px tall form ends at Top -397.
        Assert.True(WaitFor(Function() form.Top = 3 - form.Height))
        ' (310, 1) lies over that strip and inside the form's span from Left 300, so the form
        ' should drop back to Top 0.
        Cursor.Position = New Point(310, 1)
        Assert.True(WaitFor(Function() form.Top = 0))
    End Sub

    <Fact>
    Public Sub LeftEdgeShrinksToAStripAndRestoresTheWidth()
        Dim form As CADCASSMB = Panel()
        Cursor.Position = New Point(900, 100)
        form.Location = New Point(10, 300)
        Assert.True(WaitFor(Function() form.Width = 3))
        ' Docked left, the form should sit at (-1, 0) and span the screen height less 40; a 1080
        ' px screen gives 1040.
        Assert.Equal(New Point(-1, 0), form.Location)
        Assert.Equal(Screen.PrimaryScreen.Bounds.Height - 40, form.Height)
        Cursor.Position = New Point(0, 500)
        Assert.True(WaitFor(Function() form.Width = 200))
    End Sub

    <Fact>
    Public Sub DragOnFormTreeAndLabelMovesTheForm()
        Dim form As CADCASSMB = Panel()
        For Each target As Control In {form, Tree(form), form.Controls("Label2")}
            Dim start As Point = form.Location
            ' A move before any button press must not shift the form.
            Mouse(target, "OnMouseMove", 30, 30)
            Assert.Equal(start, form.Location)
            Mouse(target, "OnMouseDown", 10, 5)
            Mouse(target, "OnMouseMove", 14, 8)
            ' Down at (10, 5) then a move to (14, 8) is an offset of (4, 3), and the form should
            ' move by exactly that.
            Assert.Equal(start + New Size(4, 3), form.Location)
            Mouse(target, "OnMouseUp", 14, 8)
            ' Once the button is released, further moves must leave the form where the drag ended.
            Mouse(target, "OnMouseMove", 30, 30)
            Assert.Equal(start + New Size(4, 3), form.Location)
        Next
    End Sub

    <Fact>
    Public Sub ExpandAllAndCollapseAll()
        Dim form As CADCASSMB = Panel()
        Menu(form, "全部展开").PerformClick()
        Assert.All(Tree(form).Nodes.Cast(Of TreeNode), Sub(n) Assert.True(n.IsExpanded))
        Menu(form, "全部折叠").PerformClick()
        Assert.All(Tree(form).Nodes.Cast(Of TreeNode), Sub(n) Assert.False(n.IsExpanded))
    End Sub

    <Fact>
    Public Sub ExitClosesThePanel()
        Dim form As CADCASSMB = Panel()
        Menu(form, "退出").PerformClick()
        ' Closing a form shown without ShowDialog disposes it, so IsDisposed shows that the exit
        ' item closed the panel.
        Assert.True(form.IsDisposed)
    End Sub

    ' Form and tree backgrounds, then the text of the tree and both labels.
    Private Shared Function Colours(ByVal form As Form) As Color()
        Return {form.BackColor, Tree(form).BackColor, Tree(form).ForeColor, form.Controls("Label1").ForeColor, form.Controls("Label2").ForeColor}
    End Function

    <Fact>
    Public Sub ColourPresetsSetBackgroundsAndText()
        Dim form As CADCASSMB = Panel()
        ' Each preset gives a menu text, a background for the form and tree, and a text colour for
        ' the tree and both labels.
        For Each preset In {({"红粉佳人", Color.Fuchsia, Color.Black}), ({"紫气东来", Color.DarkViolet, Color.Aqua}), ({"蓝色妖姬", Color.Blue, Color.White}), ({"黑色经典", Color.Black, Color.Lime})}
            Menu(form, preset(0)).PerformClick()
            Assert.Equal({preset(1), preset(1), preset(2), preset(2), preset(2)}, Colours(form))
        Next
    End Sub

    ' Clicks the named button of the colour dialog once the menu item has opened it.
    Private Shared Sub Answer(ByVal button As String)
        ' A timer is needed because the menu click blocks inside the modal dialog, whose loop
        ' still dispatches the timer's ticks.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) TypeOf f IsNot CADCASSMB)
                                   If dialog Is Nothing Then Return
                                   ' The timer is disposed before the click, so no later tick can
                                   ' click again.
                                   timer.Dispose()
                                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub CustomColoursApplyOnOkOnly()
        Dim form As CADCASSMB = Panel()
        ' The dialog is preset to orange through its non-public property; Cancel must leave the
        ' starting black-and-lime colours unchanged.
        CType(form.GetType().GetProperty("ColorDialog1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), ColorDialog).Color = Color.Orange
        Answer("Cancel")
        Menu(form, "自选背景").PerformClick()
        Answer("Cancel")
        Menu(form, "自选文字").PerformClick()
        Assert.Equal({Color.Black, Color.Black, Color.Lime, Color.Lime, Color.Lime}, Colours(form))
        Answer("OK")
        Menu(form, "自选背景").PerformClick()
        ' OK on 自选背景 changes only the two backgrounds, and OK on 自选文字 then changes only the three
        ' text colours.
        Assert.Equal({Color.Orange, Color.Orange, Color.Lime, Color.Lime, Color.Lime}, Colours(form))
        Answer("OK")
        Menu(form, "自选文字").PerformClick()
        Assert.Equal({Color.Orange, Color.Orange, Color.Orange, Color.Orange, Color.Orange}, Colours(form))
    End Sub
End Class
