''' <summary>
''' The SQL syntax help: TreeView2 filled from the .dat files, the item's text and ｺﾋﾟｰ.
''' </summary>
Public Class SyntaxHelpTests

    <Fact>
    Public Sub Syntax_tree_is_read_from_the_dat_files_and_shows_and_copies_an_items_text()
        ' Both the form and the host are disposed when the Using ends, even if an assertion fails.
        Using main As frmMain = NewMain(), files As New BesideTestHost("define.dat", "operation.dat", "function.dat", "type.dat")
            ' SyntaxTreeRefresh is not public, so it is invoked by reflection to fill TreeView2.
            main.GetType().GetMethod("SyntaxTreeRefresh", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, Nothing)

            Dim roots = main.TreeView2.Nodes.Cast(Of TreeNode)()
            Assert.Equal({"SQL構文", "集計関数", "SQLデータ型"}, roots.Select(Function(n) n.Text))
            Dim syntax As TreeNode = main.TreeView2.Nodes(0)
            Assert.Equal({"データ定義", "データ操作"}, syntax.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Contains("CREATE TABLE", syntax.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Contains("COUNT", main.TreeView2.Nodes(1).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Contains("INTEGER", main.TreeView2.Nodes(2).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))

            Dim selectItem As TreeNode = syntax.Nodes(1).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "SELECT")
            main.TreeView2.SelectedNode = selectItem
            ' Selecting a node shows the text held in its Tag in RichTextBox1.
            Assert.Equal(selectItem.Tag, main.RichTextBox1.Text)
            Assert.StartsWith("SELECT 列名", main.RichTextBox1.Text)
            Assert.Contains(vbCrLf & "表から行を検索します。", main.RichTextBox1.Text)

            ' Clearing first means the clipboard can only hold "SELECT" if the menu click copied
            ' it.
            Clipboard.Clear()
            ' Six characters cover exactly "SELECT".
            main.RichTextBox1.Select(0, 6)
            main.MenuItem10.PerformClick()
            Assert.Equal("SELECT", Clipboard.GetText())
        End Using
    End Sub

End Class
