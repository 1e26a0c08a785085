''' <summary>
''' The connect dialog's input checks, the properties dialog and the version dialog.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' GetTempFileName creates a real file, so File.Exists passes; every case fails at an input
    ''' check before any connect is tried.
    ''' </summary>
    Private ReadOnly existing As String = IO.Path.GetTempFileName()

    ''' <summary>
    ''' Presses 接続 on an existing database file with setup applied; expects the message titled
    ''' expected and no connection.
    ''' </summary>
    Private Sub ConnectFails(ByVal setup As Action(Of frmConnect), ByVal expected As String)
        ' intMode is module-level, so it is reset to show that no failing case changes it.
        intMode = DISCONNECTED
        Using frm As New frmConnect
            Dim result As DialogResult
            ' The connect dialog is answered by the lambda, and the message box FncShowMessage
            ' opens is answered by Ok.
            Dim titles = Answering(Sub() result = frm.ShowDialog(),
                                   Sub(f)
                                       frm.txtDataBase.Text = existing
                                       ' setup runs after the database path is set, so it can
                                       ' override that path.
                                       setup(frm)
                                       frm.cmdConnect.PerformClick()
                                       ' An input error leaves the dialog open, and Cancel is what
                                       ' makes ShowDialog return.
                                       frm.cmdCancel.PerformClick()
                                   End Sub, AddressOf Ok)
            Assert.Equal({"データベース接続", expected}, titles)
            Assert.Equal(DialogResult.Cancel, result)
            Assert.Equal(DISCONNECTED, intMode)
        End Using
    End Sub

    <Fact>
    Public Sub Connect_reports_each_input_error_and_does_not_connect()
        ' An empty path gives 002 before the existence check can give 001.
        ConnectFails(Sub(c) c.txtDataBase.Text = "", "入力ｴﾗｰ 002")
        ConnectFails(Sub(c) c.txtDataBase.Text = existing & ".none", "入力ｴﾗｰ 001")
        ' Password checked with empty text gives 003.
        ConnectFails(Sub(c) c.chkPassWord.Checked = True, "入力ｴﾗｰ 003")
        ConnectFails(Sub(c) c.chkWorkGroup.Checked = True, "入力ｴﾗｰ 004")
        ConnectFails(Sub(c)
                         c.chkWorkGroup.Checked = True
                         ' A missing workgroup file gives 001, the same code as a missing
                         ' database.
                         c.txtWorkGroup.Text = existing & ".none"
                     End Sub, "入力ｴﾗｰ 001")
        ConnectFails(Sub(c)
                         c.chkWorkGroup.Checked = True
                         ' An existing workgroup file with no user ID gives 005.
                         c.txtWorkGroup.Text = existing
                     End Sub, "入力ｴﾗｰ 005")
    End Sub

    <Fact>
    Public Sub Properties_OK_keeps_the_chosen_font_and_colour_and_Cancel_leaves_them()
        Dim startFont As New Font(FontFamily.GenericSansSerif, 9)
        ' Cancel runs first; the globals are reset on each pass so each pass starts from the same
        ' font and colour.
        For Each accept In {False, True}
            fontFont = startFont
            fontColor = Color.Black
            Using frm As New frmProperty
                Answering(Sub() frm.ShowDialog(),
                          Sub(f)
                              ' ChooseFont answers the font dialog with size 12 and the fourth
                              ' colour.
                              frm.cmdFont.PerformClick()
                              If accept Then frm.cmdOK.PerformClick() Else frm.cmdCancel.PerformClick()
                          End Sub, AddressOf ChooseFont)
            End Using
            If accept Then
                Assert.Equal(12, fontFont.Size)
                Assert.NotEqual(Color.Black.ToArgb(), fontColor.ToArgb())
            Else
                ' Cancel must leave the very same Font object, not merely an equal one.
                Assert.Same(startFont, fontFont)
                Assert.Equal(Color.Black, fontColor)
            End If
        Next
    End Sub

    <Fact>
    Public Sub Version_shows_the_program_name_and_version()
        ' The form is never shown, so its Load handler and the licence check never run.
        Using m As New frmMain
            Dim shown As String = ""
            Dim titles = Answering(Sub() m.MenuItem38.PerformClick(),
                                   Sub(f)
                                       ' The label texts are read before OK closes the dialog.
                                       shown = String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text))
                                       CType(f, VerInfoDialog).cmdOK.PerformClick()
                                   End Sub)
            Assert.Equal({"バージョン情報"}, titles)
            Assert.Contains(APPTITLE, shown)
            ' frmMain's assembly is the one VerInfoDialog reads with GetExecutingAssembly.
            Assert.Contains(GetType(frmMain).Assembly.GetName().Version.ToString(), shown)
        End Using
    End Sub

End Class
