Public Class StartTests
    <Fact>
    Public Sub StartBuildsTheTreeAndTheExamplesMenuAndOpensTheFileItIsGiven()
        Dim Main As mdiMain = Ide()
        Assert.Equal({"FUNCTIONS", "OUTPUT MODULES", "INPUTS", "VARIABLES"}, Ui(Function() Main.tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()))
        Dim Examples = Ui(Function() Main.MenuStrip.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Examples"))
        Dim Folders = Ui(Function() CType(Examples, ToolStripMenuItem).DropDownItems.Cast(Of ToolStripMenuItem).ToDictionary(Function(i) i.Text, Function(i) i.DropDownItems.Count))
        Assert.Equal(2, Folders("Display"))
        Assert.Equal(2, Folders("Motion"))
        ' The editors' area fills the window beside the tree.
        Assert.True(Ui(Function() Main.Controls.OfType(Of MdiClient).Single().Width) > 500)
        ' Started with a .qcr path, the program opened it with its modules.
        Assert.Equal({StartupFile}, StartupTitles)
        Assert.Equal({"LCD"}, StartupModules)
    End Sub
End Class
