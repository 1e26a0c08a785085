<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: answers the modal dialogs an action opens, and starts the main window behind
''' the licence check.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' Runs act; each modal form that opens meanwhile is handed, in order, to the next answer
    ''' (one past the last is cancelled). Returns the titles of the dialogs, in order.
    ''' </summary>
    Function Answering(ByVal act As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim titles As New List(Of String)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then
                                         titles.Add(f.Text)
                                         Dim answer As Action(Of Form) = AddressOf Cancel
                                         If titles.Count <= answers.Length Then answer = answers(titles.Count - 1)
                                         f.BeginInvoke(answer, f)
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            act()
        Finally
            tmr.Dispose()
        End Try
        Return titles
    End Function

    Sub Yes(ByVal f As Form)
        f.DialogResult = DialogResult.Yes
    End Sub

    Sub No(ByVal f As Form)
        f.DialogResult = DialogResult.No
    End Sub

    Sub Ok(ByVal f As Form)
        f.DialogResult = DialogResult.OK
    End Sub

    Sub Cancel(ByVal f As Form)
        f.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Answers a file dialog with path: types it as the file name and presses Open or Save.
    ''' </summary>
    Function FileAnswer(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Answers the font dialog: size 12 and the fourth colour, then OK.
    ''' </summary>
    Sub ChooseFont(ByVal fontDlg As Form)
        fontDlg.Controls.OfType(Of ListBox)().First(Function(l) l.Items.Contains("12")).SelectedItem = "12"
        AllControls(fontDlg).OfType(Of ComboBox)().Last().SelectedIndex = 3
        fontDlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(AllControls(k)))
    End Function

    ''' <summary>
    ''' Creates frmMain and shows it with its Load handler removed, so the licence check never
    ''' runs; then sets up what Load sets up behind the check and the tests use: the text panel at
    ''' index 0, the start font and mode 9.
    ''' </summary>
    Function NewMain() As frmMain
        Dim m As New frmMain
        RemoveHandler m.Load, CType([Delegate].CreateDelegate(GetType(EventHandler), m, "frmMain_Load"), EventHandler)
        m.StatusBar1.Panels.Add(New TextPanel)
        fontFont = m.TreeView1.Font
        fontColor = m.TreeView1.ForeColor
        intSubFormCnt = -1
        intSubFormActiveCnt = 0
        intMode = DISCONNECTED
        m.Show()
        Return m
    End Function

End Module

''' <summary>
''' The program reads its files from Application.StartupPath, which under the test host is the
''' host's folder: this copies the named build-output files there and removes the copies again.
''' </summary>
Friend Class BesideTestHost
    Implements IDisposable

    Private ReadOnly copies As New List(Of String)

    Sub New(ByVal ParamArray names() As String)
        For Each name In names
            Dim target As String = IO.Path.Combine(Application.StartupPath, name)
            If IO.File.Exists(target) Then Continue For
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), target)
            copies.Add(target)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        copies.ForEach(AddressOf IO.File.Delete)
    End Sub
End Class
