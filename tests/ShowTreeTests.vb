''' <summary>
''' Drives the ShowTree dialog against folder rows in idt_Tree, affairs in aff_Affair and the
''' Path_Intradoc cabinet parameter. Each modal dialog is worked from a timer that is registered
''' before the call that shows it, since ShowDialog and PerformClick block until the dialog closes.
''' The tests cover the roots and the first selection, how PathFolder and FullPath are built, Select
''' with no folder, the affair search when no aff_code is given, and the password taken from FrmPwd.
''' </summary>
Public Class ShowTreeTests
    Public Sub New()
        ' The constructor runs before every test, so each test starts from these three folders and
        ' this path.
        Execute("DELETE FROM idt_Tree")
        ' Rows are key, name, parent: 2019 sits under Contrats, while Contrats (NULL parent) and
        ' Courrier (empty parent) are both expected as roots.
        Execute("INSERT INTO idt_Tree VALUES ('1', '2019', '2'), ('2', 'Contrats', NULL), ('3', 'Courrier', '')")
        ' The path goes in as a parameter because MariaDB reads a backslash inside a string
        ' literal as an escape.
        Execute("REPLACE INTO cab_Param VALUES ('Path', 'Path_Intradoc', @p0)", "C:\Docs")
    End Sub

    <Fact>
    Public Sub SelectGivesTheChosenFolderOfTheAffair()
        Dim tree As New ShowTree With {.aff_code = "A12"}
        Dim roots As String = Nothing, selectedAtStart As String = Nothing, expanded = False, pathFolder As String = Nothing
        WhenShown("ShowTree", Sub(form)
                                  Dim folders = Find(Of TreeView)(form, "TrvFolders")
                                  roots = String.Join(",", folders.Nodes.Cast(Of TreeNode)().Select(Function(node) node.Text))
                                  selectedAtStart = folders.SelectedNode.FullPath
                                  expanded = folders.Nodes(0).IsExpanded
                                  ' Picking 2019 changes PathFolder at once, before Select is
                                  ' clicked: the node names from the root down, each followed by a
                                  ' backslash.
                                  folders.SelectedNode = folders.Nodes(0).Nodes(0)
                                  pathFolder = tree.PathFolder
                                  Find(Of Button)(form, "btSelect").PerformClick()
                              End Sub)
        Assert.Equal(DialogResult.OK, tree.ShowDialog())
        Assert.Equal("Contrats,Courrier", roots)
        Assert.Equal("Contrats", selectedAtStart)
        Assert.True(expanded)
        Assert.Equal("Contrats\2019\", pathFolder)
        ' FullPath joins the cabinet path, the affair and PathFolder: "C:\Docs" & "\" & "A12" &
        ' "\" & "Contrats\2019\".
        Assert.Equal("C:\Docs\A12\Contrats\2019\", tree.FullPath)
    End Sub

    <Fact>
    Public Sub SelectWithNoFolderKeepsTheTreeOpen()
        Execute("DELETE FROM idt_Tree")
        Dim tree As New ShowTree With {.aff_code = "A12"}
        Dim stillOpen = False
        WhenShown("ShowTree", Sub(form)
                                  ' With no folders nothing is selected, so Select leaves the form
                                  ' open and only Cancel closes it.
                                  Find(Of Button)(form, "btSelect").PerformClick()
                                  stillOpen = form.Visible
                                  Find(Of Button)(form, "btCancel").PerformClick()
                              End Sub)
        Assert.Equal(DialogResult.Cancel, tree.ShowDialog())
        Assert.True(stillOpen)
    End Sub

    <Fact>
    Public Sub AffairIsSearchedWhenNoneIsGiven()
        Execute("DELETE FROM aff_Affair")
        ' The trailing spaces of 'A77  ' are expected to be gone from aff_code.
        Execute("INSERT INTO aff_Affair VALUES ('A77  ', 'Dupont'), ('A10', 'Martin')")
        Dim tree As New ShowTree
        WhenShown("FrmDbSearch", Sub(search)
                                     Find(Of TextBox)(search, "txtSearch").Text = "Dupont"
                                     Find(Of Button)(search, "btSearch").PerformClick()
                                     ' The tree shows only after the search closes, so it is
                                     ' watched for before OK. Select then takes the folder
                                     ' selected at start, Contrats.
                                     WhenShown("ShowTree", Sub(form) Find(Of Button)(form, "btSelect").PerformClick())
                                     Find(Of Button)(search, "btOk").PerformClick()
                                 End Sub)
        Assert.Equal(DialogResult.OK, tree.ShowDialog())
        Assert.Equal("A77", tree.aff_code)
        Assert.Equal("C:\Docs\A77\Contrats\", tree.FullPath)
    End Sub

    <Fact>
    Public Sub CancelledSearchLeavesTheAffairEmptyAndCancelClosesTheTree()
        Dim tree As New ShowTree
        Dim nodes = 0
        WhenShown("FrmDbSearch", Sub(search)
                                     ' A cancelled search still opens the tree, with both roots,
                                     ' and its Cancel ends ShowDialog.
                                     WhenShown("ShowTree", Sub(form)
                                                               nodes = Find(Of TreeView)(form, "TrvFolders").Nodes.Count
                                                               Find(Of Button)(form, "btCancel").PerformClick()
                                                           End Sub)
                                     Find(Of Button)(search, "btCancel").PerformClick()
                                 End Sub)
        Assert.Equal(DialogResult.Cancel, tree.ShowDialog())
        Assert.True(String.IsNullOrEmpty(tree.aff_code))
        Assert.Equal(2, nodes)
        Assert.False(tree.Visible)
    End Sub

    <Fact>
    Public Sub MatchingPasswordIsKeptAndAnotherClosingChangesNothing()
        Dim tree As New ShowTree With {.aff_code = "A12"}
        WhenShown("ShowTree", Sub(form)
                                  WhenShown("FrmPwd", Sub(pwd)
                                                          ' The trailing space is kept as typed, unlike the
                                                          ' affair code.
                                                          Find(Of TextBox)(pwd, "txtPwd").Text = "secret "
                                                          Find(Of TextBox)(pwd, "txtPwdConfirm").Text = "secret "
                                                          Find(Of Button)(pwd, "btSave").PerformClick()
                                                      End Sub)
                                  Find(Of Button)(form, "BtPassword").PerformClick()
                                  ' This second FrmPwd is closed without saving and must leave the
                                  ' first password in place.
                                  WhenShown("FrmPwd", Sub(pwd) pwd.Close())
                                  Find(Of Button)(form, "BtPassword").PerformClick()
                                  Find(Of Button)(form, "btCancel").PerformClick()
                              End Sub)
        tree.ShowDialog()
        Assert.True(tree.isPassword)
        Assert.Equal("secret ", tree.password)
    End Sub

    <Fact>
    Public Sub PathIsTheCabinetParameterElseEmptyWithPathRootKept()
        ' With no Path row, getPath gives "" and leaves pathRoot alone. Once the row is back, it
        ' returns the path and stores it in pathRoot too.
        Dim tree As New ShowTree With {.pathRoot = "kept"}
        Execute("DELETE FROM cab_Param WHERE par_Section = 'Path'")
        Assert.Equal("", tree.getPath())
        Assert.Equal("kept", tree.pathRoot)
        Execute("INSERT INTO cab_Param VALUES ('Path', 'Path_Intradoc', @p0)", "C:\Docs")
        Assert.Equal("C:\Docs", tree.getPath())
        Assert.Equal("C:\Docs", tree.pathRoot)
    End Sub
End Class
