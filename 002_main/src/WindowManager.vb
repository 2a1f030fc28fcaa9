' Shows the open project windows as a three-level tree and edits them through it. Level 0 nodes
' hold a Child window, level 1 nodes hold a tab page of that Child's TabControl1 (a graph), and
' level 2 nodes hold a curve of that page's xyGraph. Each node's Tag refers to the object it
' shows. The handlers cast the Tag to rename, reorder, add or delete that object, then patch the
' matching nodes in place rather than rebuilding the tree. UpdateList builds the tree when the
' dialog loads, and doEnables runs after every change to match the buttons to the current
' selection.
Partial Public Class WindowManager

    ' Display the selected node and level
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim mylevel As Integer
        ' The node's depth decides which type its Tag is cast to: 0 is a Child, 1 a TabPage and 2
        ' a curve.
        mylevel = TreeView1.SelectedNode.Level
        Label3.Text = "Level " & TreeView1.SelectedNode.Level.ToString
        ' The empty Catch swallows a failed cast, so a Tag of an unexpected type just leaves
        ' TextBox1 showing its previous text.
        Try
            Select Case mylevel
                Case 0
                    ' Setting TextBox1.Text raises TextChanged, which writes the same text
                    ' straight back to the object and to the node.
                    TextBox1.Text = CType(TreeView1.SelectedNode.Tag, Child).Text
                Case 1
                    TextBox1.Text = CType(TreeView1.SelectedNode.Tag, TabPage).Text
                Case 2
                    TextBox1.Text = CType(TreeView1.SelectedNode.Tag, curve).title
            End Select
        Catch
        End Try
        doEnables()
    End Sub

    ' Keep changed text synchronouse
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' With no node selected there is no object to write the text into.
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim mylevel As Integer
        mylevel = TreeView1.SelectedNode.Level
        Try
            Select Case mylevel
                Case 0
                    CType(TreeView1.SelectedNode.Tag, Child).Text = TextBox1.Text
                Case 1
                    CType(TreeView1.SelectedNode.Tag, TabPage).Text = TextBox1.Text
                Case 2
                    CType(TreeView1.SelectedNode.Tag, curve).title = TextBox1.Text
                Case Else
            End Select
            ' The node label changes only after the object is renamed, inside the Try, so a failed
            ' cast leaves the old label in place.
            TreeView1.SelectedNode.Text = TextBox1.Text
        Catch ex As Exception
        End Try
        TreeView1.Refresh()
    End Sub

    ''' <summary>
    ''' Sets the buttons from the selection. Add project is enabled in every case, and delete graph
    ''' is enabled only when a graph or a curve is selected. Levels 1 and 2 enable the same set.
    ''' </summary>
    Private Sub doEnables()
        If TreeView1.SelectedNode Is Nothing Then
            btnAddGraph.Enabled = False
            btnAddProject.Enabled = True
            btnDelGraph.Enabled = False
            btnDelProject.Enabled = False
            Exit Sub
        End If
        Select Case TreeView1.SelectedNode.Level
            Case 0
                btnAddGraph.Enabled = True
                btnAddProject.Enabled = True
                btnDelGraph.Enabled = False
                btnDelProject.Enabled = True
            Case 1
                btnAddGraph.Enabled = True
                btnAddProject.Enabled = True
                btnDelGraph.Enabled = True
                btnDelProject.Enabled = True
            Case 2
                btnAddGraph.Enabled = True
                btnAddProject.Enabled = True
                btnDelGraph.Enabled = True
                btnDelProject.Enabled = True
        End Select

        ' Up and Down follow the node's siblings at every level, although the move handlers only
        ' act on level 1 nodes.
        If TreeView1.SelectedNode.PrevNode Is Nothing Then
            btnUp.Enabled = False
        Else
            btnUp.Enabled = True
        End If
        If TreeView1.SelectedNode.NextNode Is Nothing Then
            btnDown.Enabled = False
        Else
            btnDown.Enabled = True
        End If
        ' Gives keyboard focus back to the tree after a button click.
        TreeView1.Focus()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        If TreeView1.SelectedNode.PrevNode Is Nothing Then Exit Sub
        With TreeView1
            .BeginUpdate()
            ' Only graphs (level 1) are moved. For levels 0 and 2 the handler just refreshes the
            ' tree and the buttons.
            Select Case .SelectedNode.Level
                Case 0
                Case 1
                    Dim tc As TabControl
                    ' The parent node's Tag is the Child that owns the tab pages being swapped.
                    tc = CType(.SelectedNode.Parent.Tag, Child).TabControl1
                    ' The tab pages are swapped first, while both node indices still describe the
                    ' old order.
                    Main.swapTabPages(.SelectedNode.Index, .SelectedNode.PrevNode.Index, tc)
                    ' Swaps the nodes by inserting a copy of the upper sibling below the selected
                    ' node and then removing the original. Example: selected at 2, previous at 1.
                    ' The copy goes in at 3, and removing index 1 leaves the selected node at 1
                    ' and the copy at 2.
                    Dim theNode As TreeNode = .SelectedNode.PrevNode.Clone
                    .SelectedNode.Parent.Nodes.Insert(.SelectedNode.Index + 1, theNode)
                    .SelectedNode.PrevNode.Remove()
                    ' Makes the visible tab follow the moved graph to its new position.
                    tc.SelectedIndex = .SelectedNode.Index
                Case 2
            End Select
            .EndUpdate()
        End With
        TreeView1.Refresh()
        doEnables()

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        If TreeView1.SelectedNode.NextNode Is Nothing Then Exit Sub

        With TreeView1
            .BeginUpdate()
            Select Case .SelectedNode.Level
                Case 0
                Case 1
                    Dim tc As TabControl
                    tc = CType(.SelectedNode.Parent.Tag, Child).TabControl1
                    Main.swapTabPages(.SelectedNode.Index, .SelectedNode.NextNode.Index, tc)
                    Dim theNode As TreeNode = .SelectedNode.NextNode.Clone
                    ' Example: selected at 1, next at 2. The copy of the next node goes in at 1,
                    ' which pushes the selected node to 2. The original next node, now at 3, is
                    ' then removed.
                    .SelectedNode.Parent.Nodes.Insert(.SelectedNode.Index, theNode)
                    .SelectedNode.NextNode.Remove()
                    tc.SelectedIndex = .SelectedNode.Index
                Case 2
            End Select
            .EndUpdate()
        End With

        TreeView1.Refresh()
        doEnables()

    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree in the order of Main.MdiChildren and each window's tab order. It
    ''' casts every MDI child to Child and every tab page to xyPlotTab, so any other type raises an
    ''' exception. The image index matches the level: 0, 1 or 2.
    ''' </summary>
    Public Sub UpdateList()
        TreeView1.Nodes.Clear()
        Dim tn As TreeNode
        Dim tn2 As TreeNode
        Dim i, j, k As Integer
        Dim theNode As TreeNode

        Dim theChild As Child

        Dim theTabPage As xyPlotTab
        For i = 0 To Main.MdiChildren.Length - 1
            theChild = CType(Main.MdiChildren(i), Child)
            TreeView1.Nodes.Add(theChild.Text)
            theNode = TreeView1.Nodes(TreeView1.Nodes.Count - 1)
            theNode.Tag = theChild
            theNode.ImageIndex = 0
            theNode.SelectedImageIndex = 0

            For j = 0 To theChild.TabControl1.TabCount - 1
                theTabPage = CType(theChild.TabControl1.TabPages(j), xyPlotTab)
                theNode.Nodes.Add(theTabPage.Text)
                tn2 = theNode.Nodes(theNode.Nodes.Count - 1)
                tn2.Tag = theTabPage
                tn2.ImageIndex = 1
                tn2.SelectedImageIndex = 1

                For k = 0 To theTabPage.xyGraph.CurveList.Count - 1
                    tn2.Nodes.Add(theTabPage.xyGraph.CurveList(k).title)
                    tn = tn2.Nodes(tn2.Nodes.Count - 1)
                    tn.Tag = theTabPage.xyGraph.CurveList(k)
                    tn.ImageIndex = 2
                    tn.SelectedImageIndex = 2
                Next k
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Creates a window through Main.addInitWindow and appends its graphs and curves the same way
    ''' UpdateList does.
    ''' </summary>
    Private Sub btnAddProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddProject.Click
        Dim tn2 As TreeNode
        Dim tn As TreeNode
        Dim j, k As Integer
        Dim theNode As TreeNode

        Dim theChild As Child
        theChild = Main.addInitWindow()
        theNode = TreeView1.Nodes.Add(theChild.Text)

        Dim theTabPage As xyPlotTab
        For j = 0 To theChild.TabControl1.TabCount - 1
            theTabPage = CType(theChild.TabControl1.TabPages(j), xyPlotTab)
            theNode.Nodes.Add(theTabPage.Text)
            theNode.Tag = theChild
            tn2 = theNode.Nodes(theNode.Nodes.Count - 1)
            tn2.Tag = theTabPage
            tn2.ImageIndex = 1
            tn2.SelectedImageIndex = 1

            For k = 0 To theTabPage.xyGraph.CurveList.Count - 1
                tn2.Nodes.Add(theTabPage.xyGraph.CurveList(k).title)
                tn = tn2.Nodes(tn2.Nodes.Count - 1)
                tn.Tag = theTabPage.xyGraph.CurveList(k)
                tn.ImageIndex = 2
                tn.SelectedImageIndex = 2
            Next k
        Next j
        ' Selecting the new node raises AfterSelect, which fills TextBox1 and updates the buttons.
        TreeView1.SelectedNode = theNode
        doEnables()
    End Sub

    ' Delete a whole Project
    Private Sub btnDelProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelProject.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        Dim mynode As TreeNode
        ' Climbs to the level 0 ancestor, so a selected graph or curve deletes its whole project.
        ' For example, a curve uses Parent.Parent.
        Select Case TreeView1.SelectedNode.Level
            Case 0
                mynode = TreeView1.Nodes(TreeView1.SelectedNode.Index)
            Case 1
                mynode = TreeView1.Nodes(TreeView1.SelectedNode.Parent.Index)
            Case Else
                mynode = TreeView1.Nodes(TreeView1.SelectedNode.Parent.Parent.Index)
        End Select
        Dim myChild As Child = CType(mynode.Tag, Child)
        ' The project window is closed before its node goes, so the node is only removed once its
        ' Child has been closed. Mono ignores Close while this dialog is modal: the window's own
        ' closing handler asks, then the window is disposed.
        Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
        myChild.Child_FormClosing(myChild, closing)
        If closing.Cancel Then Exit Sub ' closing was cancelled (ckbAskBeforeCloseWindow)
        ' The window is disposed before its node is removed, so a cancelled close leaves both the
        ' window and the node.
        myChild.Dispose()
        TreeView1.Nodes.Remove(mynode)
        doEnables()
    End Sub

    Private Sub btnAddGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddGraph.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        Dim mynode As TreeNode
        Dim newnode As TreeNode

        Dim mychild As Child
        ' Finds the project node. Its Tag is the Child that receives the new tab page.
        Select Case TreeView1.SelectedNode.Level
            Case 0
                mynode = TreeView1.SelectedNode
            Case 1
                mynode = TreeView1.SelectedNode.Parent
            Case Else
                mynode = TreeView1.SelectedNode.Parent.Parent

        End Select
        mychild = CType(mynode.Tag, Child)

        ' The new graph goes after the selected graph (or the graph of the selected curve); with a
        ' project selected it goes last.
        Dim graphIndex As Integer = mynode.Nodes.Count
        ' Example: with the graph at index 1 selected, graphIndex is 2, so the new graph lands
        ' between the old 1 and 2. With a project of 3 graphs selected, it is 3, which is last.
        If TreeView1.SelectedNode.Level = 1 Then graphIndex = TreeView1.SelectedNode.Index + 1
        If TreeView1.SelectedNode.Level = 2 Then graphIndex = TreeView1.SelectedNode.Parent.Index + 1
        mychild.BringToFront()
        Main.addGraph(mychild, graphIndex)
        ' mynode is the node of the child
        Dim thePage As xyPlotTab = CType(mychild.TabControl1.TabPages(graphIndex), xyPlotTab)
        ' Inserting at the same index keeps the tree order equal to the tab order. The new graph
        ' node gets no curve children here.
        newnode = mynode.Nodes.Insert(graphIndex, thePage.Text)
        newnode.Tag = thePage
        newnode.ImageIndex = 1
        newnode.SelectedImageIndex = 1
        TreeView1.SelectedNode = newnode
        mynode.Expand()
        doEnables()
    End Sub

    Private Sub btnDelGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelGraph.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        Dim gNode As TreeNode 'node of the graph
        Dim mychild As Child
        ' A project selection has no single graph to delete.
        Select Case TreeView1.SelectedNode.Level
            Case 1
                gNode = TreeView1.SelectedNode
            Case 2
                gNode = TreeView1.SelectedNode.Parent
            Case Else
                Exit Sub
        End Select
        Dim cNode As TreeNode = gNode.Parent ' node of child
        mychild = CType(cNode.Tag, Child)
        Dim tabp As xyPlotTab = CType(gNode.Tag, xyPlotTab)
        ' The confirmation box appears only when that option is checked.
        If Options.ckbAskBeforeDeleteGraph.Checked Then
            Dim myresult As Integer
            myresult = MessageBox.Show("Do you really want to delete " & Chr(34) & tabp.Text & Chr(34) & "?", "Delete Graph", MessageBoxButtons.OKCancel)
            If myresult <> DialogResult.OK Then
                doEnables()
                Exit Sub
            End If
        End If
        ' The tab page is removed first so the menus, the cursors and a visible cursor-properties
        ' window are refreshed from the remaining graphs. The node is removed after that.
        mychild.TabControl1.TabPages.Remove(tabp)
        Main.UpdateActiveGraphMenus()
        Main.UpdateCursors(Main.ActiveTab)
        If (CursorProp.Visible) Then CursorProp.getValuesFromGraph()
        gNode.Remove()
        doEnables()
    End Sub

    Private Sub WindowManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim myposition As Point
        myposition = New Point
        myposition.X = Windows.Forms.Control.MousePosition.X
        myposition.Y = Windows.Forms.Control.MousePosition.Y
        ' Places the form centred horizontally on the mouse pointer, with its top edge 8 pixels
        ' above it.
        myposition.X = myposition.X - CInt(Me.Width / 2)
        myposition.Y = myposition.Y - 8
        Dim SCreenWidth, ScreenHeight As Integer
        SCreenWidth = Screen.PrimaryScreen.Bounds.Width
        ScreenHeight = Screen.PrimaryScreen.Bounds.Height
        ' Clamps the position to the primary screen. Example: screen 1920 wide, form 400 wide and
        ' mouse X 1900 gives 1700, then Min(1520, 1700) = 1520. Mouse X 100 gives -100, which
        ' becomes 0. Min runs last, so a form larger than the screen gets a negative position.
        myposition.X = Math.Max(0, myposition.X)
        myposition.Y = Math.Max(0, myposition.Y)
        myposition.X = Math.Min(SCreenWidth - Me.Width, myposition.X)
        myposition.Y = Math.Min(ScreenHeight - Me.Height, myposition.Y)
        Me.Location = myposition

        UpdateList()
        doEnables()
    End Sub

End Class
