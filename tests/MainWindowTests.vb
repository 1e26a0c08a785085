''' <summary>
''' The main window (frmMain) behind the licence check: splash, modes, bounds, new windows,
''' properties and exit.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own main window, shown without the licence check.
    ''' </summary>
    Private ReadOnly main As frmMain = NewMain()

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
    End Sub

    <Fact>
    Public Sub Splash_stays_about_two_seconds()
        ' Close blocks until the splash has been up about two seconds, so only Close is timed,
        ' within 2 to 3 seconds.
        Using splash As New frmSplash
            splash.Show()
            Dim watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            splash.Close()
            Assert.InRange(watch.Elapsed.TotalSeconds, 2, 3)
        End Using
    End Sub

    <Fact>
    Public Sub Modes_enable_the_menus_and_toolbar_as_written()
        Dim items As Func(Of Boolean()) = Function() {main.MenuItem2.Enabled, main.MenuItem3.Enabled, main.MenuItem5.Enabled,
            main.MenuItem31.Enabled, main.MenuItem32.Enabled, main.MenuItem8.Enabled,
            main.ToolBarButton1.Enabled, main.ToolBarButton3.Enabled, main.ToolBarButton4.Enabled, main.ToolBarButton10.Enabled}
        ' Rows follow the order of items; for example, CONNECTED_TRAN turns MenuItem31 off and
        ' MenuItem32 on, and CONNECTED_SUB_NOTHING turns both off along with ToolBarButton4 and
        ' ToolBarButton10.
        Dim expected As New Dictionary(Of Integer, Boolean()) From {
            {DISCONNECTED, {True, False, False, False, False, False, True, False, False, False}},
            {CONNECTED_NONTRAN, {False, True, True, True, False, True, False, True, True, True}},
            {CONNECTED_TRAN, {False, True, True, False, True, True, False, True, True, True}},
            {CONNECTED_SUB_NOTHING, {False, True, True, False, False, True, False, True, False, False}}}
        For Each mode In expected
            intMode = mode.Key
            ' ModeChange is private, so it is called through reflection after each mode is set.
            main.GetType().GetMethod("ModeChange", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, Nothing)
            Assert.Equal(mode.Value, items())
        Next
    End Sub

    <Fact>
    Public Sub Window_bounds_saved_to_the_registry_come_back()
        ' typFL is module-level; PutReg and GetReg return -1, which is VB's True, on success.
        typFL.posLoc = New Point(12, 34)
        typFL.posSize = New Size(640, 480)
        Assert.Equal(-1, PutReg())
        ' Clearing typFL means only GetReg can bring the values back.
        typFL = New MOVEPOS
        Assert.Equal(-1, GetReg())
        Assert.Equal(New Rectangle(12, 34, 640, 480), New Rectangle(typFL.posLoc, typFL.posSize))
    End Sub

    <Fact>
    Public Sub New_opens_untitled_query_windows_with_the_current_font()
        fontFont = New Font(FontFamily.GenericMonospace, 11)
        fontColor = Color.Blue
        main.MenuItem5.PerformClick()
        main.MenuItem5.PerformClick()
        ' Each New opens a window titled (無題) with a count that starts from 1.
        Assert.Equal({"(無題)-1", "(無題)-2"}, main.MdiChildren.Select(Function(f) f.Text))
        For Each query As frmSub In main.MdiChildren
            Assert.Same(main, query.MdiParent)
            Assert.Equal({fontFont, fontColor}, {query.RichTextBox1.Font, query.RichTextBox1.ForeColor})
        Next
    End Sub

    <Fact>
    Public Sub Properties_apply_to_the_trees_the_help_text_and_every_query_window_and_are_saved()
        ' Two windows make sure the change reaches every open query window, not just one.
        main.MenuItem5.PerformClick()
        main.MenuItem5.PerformClick()
        Answering(Sub() main.MenuItem35.PerformClick(),
                  Sub(f)
                      Dim prp As frmProperty = f
                      prp.cmdFont.PerformClick()
                      prp.cmdOK.PerformClick()
                  End Sub, AddressOf ChooseFont)
        Assert.Equal(12, fontFont.Size)
        Dim styled As New List(Of Control) From {main.TreeView1, main.TreeView2, main.RichTextBox1}
        For Each query As frmSub In main.MdiChildren
            styled.AddRange({query.RichTextBox1, query.RichTextBox2, query.DataGrid1})
        Next
        ' Three controls in the main window plus three in each of the two query windows makes 9.
        Assert.Equal(9, styled.Count)
        For Each c In styled
            Assert.Equal({fontFont, fontColor}, {c.Font, c.ForeColor})
        Next

        Dim savedFont As Font = Nothing, savedColor As Color
        ' GetRegFont fills savedFont and savedColor through its arguments; only name and size are
        ' compared.
        Assert.Equal(-1, GetRegFont(savedFont, savedColor))
        Assert.Equal({fontFont.Name, fontFont.Size.ToString()}, {savedFont.Name, savedFont.Size.ToString()})
        Assert.Equal(fontColor.ToArgb(), savedColor.ToArgb())
    End Sub

    <Fact>
    Public Sub Exit_asks_No_keeps_the_window_and_Yes_saves_the_bounds()
        ' The saved bounds are emptied first, so the final match can only come from what Close
        ' saves.
        typFL = New MOVEPOS
        PutReg()
        main.SetDesktopBounds(30, 40, 500, 400)
        ' The bounds are read back, since the window may not take exactly the requested ones.
        Dim bounds As Rectangle = main.Bounds
        ' No cancels the close and leaves the window shown.
        Assert.Equal({"終了確認"}, Answering(AddressOf main.Close, AddressOf No))
        Assert.True(main.Visible)

        ' Yes closes the window and saves its bounds, which GetReg then reads back.
        Assert.Equal({"終了確認"}, Answering(AddressOf main.Close, AddressOf Yes))
        Assert.False(main.Visible)
        typFL = New MOVEPOS
        GetReg()
        Assert.Equal(bounds, New Rectangle(typFL.posLoc, typFL.posSize))
    End Sub

End Class
