''' <summary>
''' The query window (frmSub) as File > 新規 opens it: files, edit, find and drops from the table tree.
''' </summary>
Public Class QueryWindowTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test starts with its own
    ''' main form and query window and has them disposed afterwards.
    ''' </summary>
    Private ReadOnly main As frmMain = NewMain()
    Private ReadOnly query As frmSub
    Private ReadOnly files As New List(Of String)
    Private ReadOnly CP932 As Text.Encoding = Text.Encoding.GetEncoding(932)

    Public Sub New()
        ' The click must leave the new query window as the active MDI child, because the next line
        ' captures whichever child is active.
        main.MenuItem5.PerformClick()
        query = main.ActiveMdiChild
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        ' Every path handed out by SqlFile is deleted here, including paths the window itself
        ' created by saving.
        files.ForEach(AddressOf IO.File.Delete)
    End Sub

    ''' <summary>
    ''' A new .sql path in the temporary folder, holding text in CP932 unless text is Nothing.
    ''' </summary>
    Private Function SqlFile(Optional ByVal text As String = Nothing) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".sql")
        ' Without text no file is created, so the path can serve as the target of a first save.
        If text IsNot Nothing Then IO.File.WriteAllText(path, text, CP932)
        ' The path is registered even when nothing is written yet, so a file the window creates
        ' there later is still cleaned up.
        files.Add(path)
        Return path
    End Function

    ''' <summary>
    ''' Drags data onto target's editor and drops it there, raising DragEnter and DragDrop.
    ''' </summary>
    Private Sub Drop(ByVal target As frmSub, ByVal data As IDataObject)
        ' One args object carries both events, so an effect set during DragEnter is still set when
        ' DragDrop runs.
        Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        For Each raise In {"OnDragEnter", "OnDragDrop"}
            ' OnDragEnter and OnDragDrop are protected members of Control, so they are reached by
            ' reflection; invoking them raises the editor's drag events as a real drop would.
            GetType(Control).GetMethod(raise, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target.RichTextBox1, {e})
        Next
    End Sub

    <Fact>
    Public Sub Open_loads_the_file_into_the_window_and_sets_the_title()
        ' Each file holds different text, so every later assertion shows exactly which file was
        ' loaded.
        Dim first As String = SqlFile("SELECT '机'"), second As String = SqlFile("SELECT '表'"), third As String = SqlFile("SELECT '列'")
        query.RichTextBox1.Text = "old"
        ' Answering No to the single 確認 prompt cancels the open, so the unsaved text must stay as
        ' it was.
        Assert.Equal({"確認"}, Answering(Sub() query.MenuItem6.PerformClick(), AddressOf No))
        Assert.Equal("old", query.RichTextBox1.Text)

        Assert.Equal("確認", Answering(Sub() query.MenuItem6.PerformClick(), AddressOf Yes, FileAnswer(first))(0))
        Assert.Equal("SELECT '机'", query.RichTextBox1.Text)
        Assert.EndsWith(IO.Path.GetFileName(first), query.Text)

        ' Opening from the main form's menu loads into a new window rather than the existing one,
        ' which is why the child count becomes 2.
        Answering(Sub() main.MenuItem6.PerformClick(), FileAnswer(second))
        Dim opened As frmSub = main.ActiveMdiChild
        Assert.Equal(2, main.MdiChildren.Length)
        Assert.Equal("SELECT '表'", opened.RichTextBox1.Text)
        Assert.EndsWith(IO.Path.GetFileName(second), opened.Text)

        ' A FileDrop list of paths loads the file into the window it is dropped on, retitling that
        ' window.
        Drop(opened, New DataObject(DataFormats.FileDrop, New String() {third}))
        Assert.Equal("SELECT '列'", opened.RichTextBox1.Text)
        Assert.EndsWith(IO.Path.GetFileName(third), opened.Text)
        ' Save now writes the dropped file, not the one opened before it.
        Assert.Empty(Answering(Sub() opened.MenuItem7.PerformClick()))
        ' The second file still holds its original text.
        Assert.Equal("SELECT '表'", IO.File.ReadAllText(second, CP932))
    End Sub

    <Fact>
    Public Sub Save_as_save_and_closing_a_changed_window_that_saves()
        Dim path As String = SqlFile()
        query.RichTextBox1.Text = "SELECT '机'"
        ' The window has no file yet, so the save asks for a path and is answered with the one
        ' from SqlFile.
        Answering(Sub() query.MenuItem7.PerformClick(), FileAnswer(path))
        ' Comparing bytes, not text, checks that the file is written in code page 932.
        Assert.Equal(CP932.GetBytes("SELECT '机'"), IO.File.ReadAllBytes(path))
        Assert.EndsWith(IO.Path.GetFileName(path), query.Text)

        query.RichTextBox1.Text = "SELECT 2"
        ' The window now knows its path, so a second save raises no dialog.
        Assert.Empty(Answering(Sub() query.MenuItem7.PerformClick()))
        ' The text is ASCII only, so reading it without an encoding gives the same result.
        Assert.Equal("SELECT 2", IO.File.ReadAllText(path))

        query.RichTextBox1.Text = "SELECT 3"
        ' Closing a changed window prompts 終了確認; answering Yes saves before closing, as the next
        ' two asserts show.
        Assert.Equal({"終了確認"}, Answering(Sub() query.MenuItem9.PerformClick(), AddressOf Yes))
        Assert.Equal("SELECT 3", IO.File.ReadAllText(path))
        Assert.Empty(main.MdiChildren)
    End Sub

    <Fact>
    Public Sub Edit_menu_and_the_results_panes_menu()
        Dim editor As RichTextBox = query.RichTextBox1
        editor.Text = "SELECT '机' FROM t"
        ' Eleven characters cover "SELECT '机' " with its trailing space, so cutting leaves "FROM
        ' t".
        editor.Select(0, 11)
        query.MenuItem13.PerformClick()
        Assert.Equal("FROM t", editor.Text)
        query.MenuItem4.PerformClick()
        Assert.Equal("SELECT '机' FROM t", editor.Text)
        query.MenuItem3.PerformClick()
        Assert.Equal("FROM t", editor.Text)
        ' With the caret at the end, the paste appends the cut text, trailing space included.
        editor.Select(editor.TextLength, 0)
        query.MenuItem15.PerformClick()
        Assert.Equal("FROM tSELECT '机' ", editor.Text)
        query.MenuItem5.PerformClick()
        Assert.Equal(editor.TextLength, editor.SelectionLength)
        query.MenuItem27.PerformClick()
        Assert.Equal("", editor.Text)

        query.RichTextBox2.Text = "2レコードを検索しました。"
        query.MenuItem25.PerformClick()
        query.MenuItem26.PerformClick()
        ' The copied text must equal the whole results pane, so the preceding click selected all
        ' of it.
        Assert.Equal("2レコードを検索しました。", Clipboard.GetText())
        query.MenuItem33.PerformClick()
        Assert.Equal("", query.RichTextBox2.Text)
    End Sub

    <Fact>
    Public Sub Find_selects_the_next_occurrence_after_the_selection()
        query.RichTextBox1.Text = "abc ABC abc"
        query.RichTextBox1.Select(0, 3)
        query.MenuItem17.PerformClick()
        ' Single requires exactly one search form to be open, and Using disposes it even if an
        ' assertion fails.
        Using search As frmSearch = Application.OpenForms.OfType(Of frmSearch)().Single()
            ' Searching down without matching case finds "ABC" at 4, then "abc" at 8; a third
            ' search finds nothing further and the selection stays at 8.
            For Each expected In {4, 8, 8}
                search.cmdSearch.PerformClick()
                Assert.Equal({expected, 3}, {query.RichTextBox1.SelectionStart, query.RichTextBox1.SelectionLength})
            Next
            ' Upward, matching case: back past "ABC" to the first "abc", and no further.
            search.optUp.Checked = True
            search.chkMatchCase.Checked = True
            For Each expected In {0, 0}
                search.cmdSearch.PerformClick()
                Assert.Equal({expected, 3}, {query.RichTextBox1.SelectionStart, query.RichTextBox1.SelectionLength})
            Next
            search.cmdCancel.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub Dragging_from_the_table_tree_writes_SQL()
        Dim editor As RichTextBox = query.RichTextBox1
        ' A drop marked L replaces the whole editor text with a statement built from the table and
        ' the listed columns.
        Drop(query, New DataObject("L,TABLE,Orders,Id,Name"))
        Assert.Equal("SELECT [Orders].[Id],[Orders].[Name] FROM [Orders];", editor.Text)
        Drop(query, New DataObject("L,FIELD,Orders,Id"))
        Assert.Equal("SELECT [Orders].[Id] FROM [Orders];", editor.Text)

        ' Known text here shows that the R drop itself writes nothing until a menu item is chosen.
        editor.Text = "x "
        ' The shown menu holds the drop in its loop until it is closed (Mono's ContextMenu.Hide is internal).
        Dim shown As Integer
        Dim hide = GetType(ContextMenu).GetMethod("Hide", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Hide is posted with BeginInvoke, so it runs inside the menu's loop and lets Drop return;
        ' the counter proves the menu appeared once per drop.
        AddHandler query.ContextMenu3.Popup, Sub()
                                                 shown += 1
                                                 query.BeginInvoke(New Action(Sub() hide.Invoke(query.ContextMenu3, Nothing)))
                                             End Sub
        Drop(query, New DataObject("R,TABLE,Orders,Id,Name"))
        Assert.Equal(1, shown)
        Assert.Same(query.ContextMenu3, editor.ContextMenu)
        ' The item stays disabled after a table drop and becomes enabled after a field drop.
        Assert.False(query.MenuItem30.Enabled)
        Assert.Equal("x ", editor.Text)
        ' The bracketed table name is inserted at the caret, here after "x ".
        query.MenuItem34.PerformClick()
        Assert.Equal("x [Orders]", editor.Text)
        query.MenuItem29.PerformClick()
        Assert.Equal("SELECT [Orders].[Id],[Orders].[Name] FROM [Orders];", editor.Text)
        query.MenuItem31.PerformClick()
        ' The two dropped columns give two ? placeholders.
        Assert.Equal("INSERT INTO [Orders] ([Orders].[Id],[Orders].[Name]) VALUES (?,?);", editor.Text)

        Drop(query, New DataObject("R,FIELD,Orders,Id"))
        Assert.Equal(2, shown)
        Assert.True(query.MenuItem30.Enabled)
        query.MenuItem30.PerformClick()
        Assert.Equal("UPDATE [Orders] SET [Orders].[Id] WHERE ?;", editor.Text)
        query.MenuItem34.PerformClick()
        ' The caret is left at the end, so the field name is appended after the statement.
        Assert.Equal("UPDATE [Orders] SET [Orders].[Id] WHERE ?;[Orders].[Id]", editor.Text)
    End Sub

End Class
