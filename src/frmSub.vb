' An SQL editor window inside an MDI parent: one rich text pane holds the SQL, a second collects
' messages, and a data grid shows query results. Files are read and written as CP932 plain text. A
' run takes the editor text through ComCut, which strips comments, and then SplitSQL, which cuts
' it into segments one at a time. SQL_Go sends each segment to clsDB, binds SELECT results to the
' grid and appends other results to the message pane. An "@path" segment loads that file and runs
' it through a nested CommandGo. The form-level fields intUpDate_flg, strOpenFile, bStop and
' strItem carry state between the menu, toolbar, drag and close handlers.
Option Strict Off
Option Explicit On 

Imports System.IO

Public Class frmSub
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Path of the file this window edits. Empty means untitled, which sends Save to the Save As
    ''' dialog. It is set by opening, Save As, a file drop or FileLoad. If it is set before the form
    ''' loads, frmSub_Load reads that file.
    ''' </summary>
    Public strOpenFile As String = ""

    ''' <summary>
    ''' Values of intUpDate_flg; only these two are ever stored in it.
    ''' </summary>
    Private Const UPDATE_FLAG_NONE As Byte = 0
    Private Const UPDATE_FLAG As Byte = 1
    ''' <summary>
    ''' Set to UPDATE_FLAG by every text change and cleared only by a successful save or a file
    ''' load or drop. Closing asks to save only while it is set.
    ''' </summary>
    Private intUpDate_flg As Byte = UPDATE_FLAG_NONE

    ''' <summary>
    ''' Return codes of SplitSQL that choose the branch taken in SQL_Go.
    ''' </summary>
    Private Const SQL_SELECT As Byte = 1
    Private Const SQL_NOT_SELECT As Byte = 2
    Private Const SQL_SCRIPT As Byte = 3
    ''' <summary>
    ''' String data from the last drag over the editor. Its comma-separated fields are read by
    ''' CreateSQL: field 1 is compared with "TABLE", field 2 is the table name, and fields 3 and
    ''' later are column names. The ContextMenu3 items pass it to CreateSQL after a drop.
    ''' </summary>
    Private strItem As String
    ''' <summary>
    ''' Reset at the start of every CommandGo, including the nested call for a script file, and set
    ''' by an error, so that the run a script file belongs to stops too. It is checked only between
    ''' statements, so a statement already sent runs to its end.
    ''' </summary>
    Private bStop As Boolean = False
    ''' <summary>
    ''' Wires this window to the toolbar shared by all child windows. The editor fills the whole
    ''' form until a first run docks it to the top and shows a result pane.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Removed again in frmSub_Closed. Without that, the toolbar would keep calling a closed
        ' form.
        AddHandler TlbM.ButtonClick, AddressOf ToolBar_Proc
        RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        RichTextBox1.Text = ""
        RichTextBox2.Text = ""
        ' ContextMenu3 is the table and column menu, also used after a drop. A right click swaps
        ' in ContextMenu1 (RichTextBox1_MouseDown).
        RichTextBox1.ContextMenu = Me.ContextMenu3
        Splitter1.Visible = False
        RichTextBox2.Visible = False
        DataGrid1.Visible = False

    End Sub

    Private Sub RichTextBox1_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.DockChanged
        ' Docked back to the top after Fill, the editor takes the designer's height again (Mono
        ' would keep the height Fill gave it and squeeze the result pane out of sight).
        If RichTextBox1.Dock = System.Windows.Forms.DockStyle.Top Then RichTextBox1.Height = 192
    End Sub

    Private Sub RichTextBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDown
        ' Replaces the menu left by a drop, so a plain right click shows the editing menu.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RichTextBox1.ContextMenu = Me.ContextMenu1
        End If
    End Sub

    ''' <summary>
    ''' Every open child gets this event. Only the active MDI child acts on it, so a button works on
    ''' one editor only. The button's index picks the matching menu handler; for example, 17 runs
    ''' the SQL and 18 requests a stop. An index not listed does nothing here.
    ''' </summary>
    Private Sub ToolBar_Proc(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' The module-level counter is raised in frmSub_Load and lowered in frmSub_Closing.
        If intSubFormActiveCnt > 0 Then
            If Me.MdiParent.ActiveMdiChild Is Me Then
                Dim i As Integer
                i = TlbM.Buttons.IndexOf(e.Button)
                Select Case i
                    Case 5
                        MenuItem6_Click(sender, e)
                    Case 6
                        MenuItem7_Click(sender, e)
                    Case 7
                        MenuItem8_Click(sender, e)
                    Case 8
                        MenuItem13_Click(sender, e)
                    Case 9
                        MenuItem14_Click(sender, e)
                    Case 10
                        MenuItem15_Click(sender, e)
                    Case 12
                        MenuItem4_Click(sender, e)
                    Case 13
                        MenuItem3_Click(sender, e)
                    Case 15
                        MenuItem17_Click(sender, e)
                    Case 17
                        MenuItem20_Click(sender, e)
                    Case 18
                        MenuItem21_Click(sender, e)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Never sets e.Cancel, so the window always closes. Answering Yes saves first; that goes
    ''' through the Save As dialog when untitled, and the window still closes if that dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub frmSub_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If intUpDate_flg = UPDATE_FLAG Then
            Dim DlgRes As DialogResult
            DlgRes = MessageBox.Show(Me.Text & "は変更されています。" & vbCrLf & "保存してから終了しますか？", _
                                     "終了確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If DlgRes = DialogResult.Yes Then
                ' MenuItem7_Click uses its arguments only to pass them on to MenuItem8_Click,
                ' which ignores them, so Nothing is enough here.
                MenuItem7_Click(Nothing, Nothing)
            End If
        End If
        ' Balances the increment in frmSub_Load.
        intSubFormActiveCnt -= 1

    End Sub


    Private Sub frmSub_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveHandler TlbM.ButtonClick, AddressOf ToolBar_Proc
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Asks before replacing the text unless the window is still an empty untitled one, such as
        ' a new "(無題)-1". The modified flag is not checked, so an opened file that was not edited
        ' still prompts.
        If InStr(Me.Text, "無題") = 0 Or Len(Me.RichTextBox1.Text) > 0 Then
            Dim DlgRes As DialogResult

            DlgRes = MessageBox.Show(Me.Text & "は破棄されます。" & vbCr & "よろしいですか？", _
                  "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If DlgRes = DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim ofdOpen As OpenFileDialog

        ofdOpen = New OpenFileDialog
        ofdOpen.FileName = ""
        ofdOpen.InitialDirectory = ""
        ofdOpen.Filter = "SQLファイル(*.sql)|*.sql|すべてのファイル(*.*)|*.*"
        ofdOpen.FilterIndex = 1
        ofdOpen.Title = "開くファイルを選択してください"
        ofdOpen.RestoreDirectory = True
        ofdOpen.CheckFileExists = True
        ofdOpen.CheckPathExists = True

        If ofdOpen.ShowDialog() = DialogResult.OK Then
            Console.WriteLine(ofdOpen.FileName)
            ' Each assignment to Text raises TextChanged and sets the flag, so the flag is cleared
            ' only after the file is loaded.
            Me.RichTextBox1.Text = ""
            Me.strOpenFile = ofdOpen.FileName
            ' .sql files are CP932, as "@file" reads them (Mono's LoadFile PlainText reads UTF-8).
            Me.RichTextBox1.Text = File.ReadAllText(Me.strOpenFile, System.Text.Encoding.GetEncoding(932))
            ' The title shows only the file name, not its folder.
            Me.Text = PathCut(strOpenFile)
            intUpDate_flg = UPDATE_FLAG_NONE
        End If

    End Sub


    ''' <summary>
    ''' Save: writes to the current file, or falls through to Save As when there is none.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        If Me.strOpenFile.Length = 0 Then
            MenuItem8_Click(sender, e)
            Exit Sub
        End If
        ' Writes plain text in CP932, as "@file" reads it (Mono's SaveFile PlainText writes ASCII).
        File.WriteAllText(Me.strOpenFile, Me.RichTextBox1.Text, System.Text.Encoding.GetEncoding(932))
        intUpDate_flg = UPDATE_FLAG_NONE

    End Sub

    ''' <summary>
    ''' Save As: the chosen path becomes strOpenFile, so later Saves go there without a dialog.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim sfdSave As SaveFileDialog

        sfdSave = New SaveFileDialog()
        sfdSave.FileName = ""
        sfdSave.InitialDirectory = ""
        sfdSave.Filter = "SQLファイル(*.sql)|*.sql|すべてのファイル(*.*)|*.*"
        sfdSave.FilterIndex = 1
        sfdSave.Title = "保存先のファイルを選択してください"
        sfdSave.RestoreDirectory = True
        sfdSave.OverwritePrompt = True
        sfdSave.CheckPathExists = True

        If sfdSave.ShowDialog() = DialogResult.OK Then
            Console.WriteLine(sfdSave.FileName)
            Me.strOpenFile = sfdSave.FileName
            File.WriteAllText(strOpenFile, Me.RichTextBox1.Text, System.Text.Encoding.GetEncoding(932))
            intUpDate_flg = UPDATE_FLAG_NONE
            ' The title changes only after the write succeeds; a failed write throws before this
            ' point.
            Me.Text = PathCut(strOpenFile)
        End If

    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Goes through frmSub_Closing, which offers to save unsaved changes.
        Me.Close()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If Me.RichTextBox1.CanUndo Then
            Me.RichTextBox1.Undo()
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        If Me.RichTextBox1.CanRedo Then
            Me.RichTextBox1.Redo()
        End If

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.RichTextBox1.Cut()
        ' Cut is a change made by code, so the flag is set here as well.
        intUpDate_flg = UPDATE_FLAG
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Me.RichTextBox1.Copy()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim idata As IDataObject
        idata = Clipboard.GetDataObject()

        ' Mono's Text format is 8-bit and turns Japanese into "?"; UnicodeText keeps it.
        If idata.GetDataPresent(DataFormats.UnicodeText) Then
            ' Replaces the selection, or inserts at the caret, with plain text only.
            Me.RichTextBox1.SelectedText = idata.GetData(DataFormats.UnicodeText).ToString
            intUpDate_flg = UPDATE_FLAG
        End If
    End Sub

    ''' <summary>
    ''' Opens a modeless search window that works on this editor control. The current selection is
    ''' preset as its search text.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim frmSearchWnd As frmSearch
        frmSearchWnd = New frmSearch
        If Me.RichTextBox1.SelectedText <> "" Then
            frmSearchWnd.SearchString = Me.RichTextBox1.SelectedText
        End If
        frmSearchWnd.OwnerForm = Me.RichTextBox1
        frmSearchWnd.Show()
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        ' Only marks the text as changed.
        intUpDate_flg = UPDATE_FLAG

    End Sub
    ''' <summary>
    ''' Runs the whole editor text, not the selection. The run is synchronous, so the wait cursor
    ''' stays until every segment has finished or the run stops.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        CommandGo(RichTextBox1.Text)
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        ' Only takes effect when CommandGo next checks bStop, between statements.
        bStop = True

    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click

    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click

    End Sub
    ''' <summary>
    ''' The handlers from here to MenuItem44 are context menu entries that reuse the main menu
    ''' handlers.
    ''' </summary>
    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        MenuItem13_Click(sender, e)
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        MenuItem14_Click(sender, e)
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        MenuItem15_Click(sender, e)
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        MenuItem20_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Runs one text: strips comments, then repeatedly lets SplitSQL cut off the next segment and
    ''' passes it to SQL_Go. An exception in any segment ends the run. The error is appended to the
    ''' message pane and bStop is set. When the error happens inside a script file's nested call,
    ''' that call handles it, and the outer loop then sees bStop and stops as well.
    ''' </summary>
    Private Sub CommandGo(ByVal strText As String)

        Dim byRet As Byte
        Dim strPara As String
        Dim strNext As String
        Dim strBuf As String
        Dim strMsg As String
        bStop = False
        Try
            ' strPara holds the text not yet run; SplitSQL trims it and hands back the remainder
            ' in strNext.
            strPara = ComCut(strText)

            ' Runs at least once, so even an empty text makes one pass with an empty segment.
            ' Example: "A;B" runs "A" and then "B". "A;" runs "A" and ends because nothing follows
            ' the ";".
            Do
                If Me.bStop Then
                    RichTextBox2.Text = RichTextBox2.Text & "中止しました。" & vbCrLf
                    Exit Do
                End If

                byRet = SplitSQL(strPara, strNext, strBuf)
                strPara = strNext
                SQL_Go(strBuf, byRet)
                ' Lets a click on 中止 reach MenuItem21_Click before the next statement.
                Application.DoEvents()
            Loop While Len(strNext) > 0

            Select Case byRet
                Case SQL_SELECT
                Case SQL_NOT_SELECT
                Case SQL_SCRIPT
            End Select
        Catch Ex As Exception

            ' The error number comes from VB's Err object, which a Catch block fills from the
            ' exception.
            strMsg = "ﾃﾞｰﾀﾍﾞｰｽ処理中にｴﾗｰが発生しました。(" & Err.Number & ")" & vbCrLf
            strMsg += Ex.Message & vbCrLf & vbCrLf
            RichTextBox2.Text = RichTextBox2.Text & strMsg
            ' Uses the same layout as a non-SELECT result, so the error is visible even if the
            ' grid was showing.
            RichTextBox1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
            RichTextBox2.Dock = System.Windows.Forms.DockStyle.Fill

            Splitter1.Visible = True
            RichTextBox2.Visible = True
            DataGrid1.Visible = False
            bStop = True

        End Try

    End Sub
    
    ''' <summary>
    ''' Carries out one segment according to the kind SplitSQL gave it. SELECT fills the grid, other
    ''' SQL appends the text returned by clsDB.DB_ExecuteSQL, and a script path is read and run as a
    ''' nested CommandGo that shares bStop and the message pane.
    ''' </summary>
    Private Sub SQL_Go(ByVal strBuf As String, ByVal byRet As Byte)
        Dim strMsg As String
        Dim sr As StreamReader
        Dim strLine As String
        Select Case byRet
            Case SQL_SELECT
                Me.DataGrid1.DataBindings.Clear()
                ' Only the first table of the returned DataSet is shown.
                Me.DataGrid1.DataSource = clsDB.DB_GetDataSet(strBuf).Tables(0)
                ' The row count comes from the grid's binding manager for the table just bound.
                strMsg = Format(Me.DataGrid1.BindingContext(Me.DataGrid1.DataSource, Me.DataGrid1.DataMember).Count) & "レコードを検索しました。" & vbCrLf & vbCrLf
                RichTextBox2.Text = RichTextBox2.Text & strMsg
                ' The message pane is hidden while the grid shows. The count appended above only
                ' becomes visible when a later non-SELECT result or an error brings that pane
                ' back.
                RichTextBox1.Dock = System.Windows.Forms.DockStyle.Top
                Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
                Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill

                Splitter1.Visible = True
                DataGrid1.Visible = True
                RichTextBox2.Visible = False
            Case SQL_NOT_SELECT
                strMsg = clsDB.DB_ExecuteSQL(strBuf)
                RichTextBox2.Text = RichTextBox2.Text & strMsg
                RichTextBox1.Dock = System.Windows.Forms.DockStyle.Top
                Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
                RichTextBox2.Dock = System.Windows.Forms.DockStyle.Fill

                Splitter1.Visible = True
                RichTextBox2.Visible = True
                DataGrid1.Visible = False
            Case SQL_SCRIPT

                ' strBuf is the path taken from "@path"; a relative path is resolved against the
                ' process's current directory. The script is read as CP932, like the editor's own
                ' files.
                sr = New StreamReader(strBuf, System.Text.Encoding.GetEncoding(932))
                strLine = sr.ReadToEnd()
                sr.Close()
                CommandGo(strLine)

        End Select
    End Sub


    ''' <summary>
    ''' Numbers an untitled window from the module's window count, loads strOpenFile if a caller set
    ''' it beforehand, and applies the shared font and colour to all three panes.
    ''' </summary>
    Private Sub frmSub_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "(無題)-" & CStr(intSubFormCnt + 1)
        If Len(strOpenFile) > 0 Then
            Me.Text = PathCut(strOpenFile)
            Me.RichTextBox1.Text = File.ReadAllText(Me.strOpenFile, System.Text.Encoding.GetEncoding(932))
            intUpDate_flg = UPDATE_FLAG_NONE
        End If
        ' Counts this window as open for ToolBar_Proc; frmSub_Closing lowers the count again.
        intSubFormActiveCnt += 1
        RichTextBox1.Font = fontFont
        RichTextBox1.ForeColor = fontColor
        RichTextBox2.Font = fontFont
        RichTextBox2.ForeColor = fontColor
        DataGrid1.Font = fontFont
        DataGrid1.ForeColor = fontColor

        AddHandler RichTextBox1.DragEnter, AddressOf RichTextBox1_DragEnter


    End Sub
    ''' <summary>
    ''' Returns the text after the last backslash by cutting repeatedly after the first one.
    ''' Example: "C:\sql\a.sql" becomes "sql\a.sql" and then "a.sql". A path without a backslash is
    ''' returned unchanged.
    ''' </summary>
    Private Function PathCut(ByVal strPF As String) As String
        Dim intPathPos As Integer
        Dim strBuf As String
        strBuf = strPF
        intPathPos = InStr(strBuf, "\")
        While intPathPos > 0
            strBuf = Mid(strBuf, intPathPos + 1)
            intPathPos = InStr(strBuf, "\")
        End While

        Return strBuf

    End Function


    Private Sub RichTextBox1_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.ModifiedChanged
        ' Another route to the modified state besides TextChanged.
        intUpDate_flg = UPDATE_FLAG
    End Sub


    ''' <summary>
    ''' Accepts dropped files and strings and refuses everything else. A string is kept in strItem
    ''' during the drag.
    ''' </summary>
    Private Sub RichTextBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox1.DragEnter
        Dim ad As IDataObject
        ad = e.Data

        If ad.GetDataPresent(DataFormats.FileDrop) Then
            ' ファイルがドラッグされた
            e.Effect = DragDropEffects.All
        ElseIf ad.GetDataPresent("System.String") Then
            'テキストの場合は移動を許可する
            e.Effect = DragDropEffects.All

            strItem = ad.GetData("System.String")

        Else
            ' ファイル、テキスト以外はドロップ不可
            e.Effect = DragDropEffects.None

        End If

    End Sub

    ''' <summary>
    ''' A file drop loads only the first of the dropped files and titles the window with its full
    ''' path. A string starting with "L" replaces the editor text with a generated SELECT. Any other
    ''' string opens ContextMenu3 so the user picks what to generate. Errors, such as an empty
    ''' string reaching Chars(0), are shown in a message box.
    ''' </summary>
    Private Sub RichTextBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox1.DragDrop
        Dim fnames As Object
        Dim strFile As String
        Dim ad As IDataObject
        ad = e.Data
        Try

            If ad.GetDataPresent(DataFormats.FileDrop) Then
                'ドロップされたファイル名をすべて取得する
                fnames = ad.GetData(DataFormats.FileDrop)

                ' ファイル名を取得する
                strFile = fnames(0)

                RichTextBox1.Text = File.ReadAllText(strFile, System.Text.Encoding.GetEncoding(932))
                Me.strOpenFile = strFile
                Me.Text = strFile
                ' Cleared after the Text assignment, which has just set the flag through
                ' TextChanged.
                intUpDate_flg = UPDATE_FLAG_NONE
                Exit Sub
            End If

            If ad.GetDataPresent("System.String") Then
                strItem = ad.GetData("System.String")
                If strItem.Chars(0) = "L" Then '列
                    RichTextBox1.Text = CreateSQL(strItem)
                    intUpDate_flg = UPDATE_FLAG
                Else

                    ' Example: for "X,TABLE,Orders", Chars(2) is "T", so the UPDATE entry
                    ' (MenuItem30) is disabled.
                    If strItem.Chars(2) = "T" Then
                        MenuItem30.Enabled = False
                    Else
                        MenuItem30.Enabled = True
                    End If
                    RichTextBox1.ContextMenu = Me.ContextMenu3
                    ' Shown at the drop point: under Mono the drag takes the right button's release,
                    ' and no context menu follows it.
                    RichTextBox1.ContextMenu.Show(RichTextBox1, RichTextBox1.PointToClient(New Point(e.X, e.Y)))
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Only lines whose first two characters are "--" are dropped, so indented or trailing "--"
    ''' comments stay. The kept lines are joined by line breaks, and the result is trimmed.
    ''' </summary>
    Public Function ComCut(ByRef strPara As String) As String
        Dim i As Integer
        Dim intPos1, intPos2 As Integer
        Dim Buf As String = ""
        Dim strLines() As String

        ' Splitting on vbLf alone leaves a vbCr at the end of each CRLF line. That does not affect
        ' the "--" test on the first two characters.
        strLines = Split(strPara, vbLf)
        For i = 0 To strLines.Length - 1
            If Microsoft.VisualBasic.Left(strLines(i), 2) <> "--" Then
                Buf = Buf & strLines(i) & vbLf
            End If
        Next

        Do

            intPos1 = InStr(1, Buf, "/*")
            If intPos1 > 0 Then
                intPos2 = InStr(intPos1, Buf, "*/") + 1
                If intPos2 > intPos1 Then
                    Buf = Buf.Remove(intPos1 - 1, intPos2 - intPos1 + 1)
                Else
                    Exit Do
                End If
            End If
        Loop While intPos1 > 0

        Return Buf.Trim()
    End Function
    '処理単位にわける
    ' SQL_SELECT 'SELECTの場合
    ' SQL_NOT_SELECT 'それ以外
    ' SQL_SCRIPT 'スクリプトファイル
    Public Function SplitSQL(ByRef strSrc As String, ByRef strDes As String, ByRef strBuf As String) As Byte
        ' Cuts the next segment from the front of strSrc into strBuf and puts the rest in strDes.
        ' The return value gives the segment's kind. strSrc itself is left trimmed at the start,
        ' because it is passed ByRef.
        Dim intPos As Integer

        ' "@" must be the first character of the remaining text, after the spaces and line breaks
        ' that follow the previous ";".
        strSrc = strSrc.TrimStart()
        If Mid(strSrc, 1, 1) = "@" Then
            ' A script segment runs up to the next "@", not to a ";". Example: "@a.sql" + vbLf +
            ' "@b.sql" gives strBuf "a.sql" and strDes "@b.sql". Any SQL after a path up to the
            ' next "@" becomes part of the path.
            intPos = InStr(2, strSrc, "@")
            If intPos = 0 Then
                strDes = ""
                strBuf = Mid(strSrc, 2)
            Else
                strDes = Mid(strSrc, intPos)
                strBuf = Mid(strSrc, 2, intPos - 2).Trim()
            End If
            Return SQL_SCRIPT
        End If

        ' Any ";" ends a statement, including one inside a quoted string. Example: "A;B" gives
        ' strBuf "A" and strDes "B".
        intPos = InStr(1, strSrc, ";")
        If intPos = 0 Then
            strDes = ""
            strBuf = strSrc
        Else
            strDes = Mid(strSrc, intPos + 1)
            strBuf = Microsoft.VisualBasic.Left(strSrc, intPos - 1)
        End If
        ' Only a segment starting with SELECT, in any case, goes to the grid.
        If StrConv(Microsoft.VisualBasic.Left(strBuf, 6), VbStrConv.UpperCase) = "SELECT" Then
            Return SQL_SELECT
        End If
        Return SQL_NOT_SELECT

    End Function

    ''' <summary>
    ''' The three handlers below act on the message pane.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        RichTextBox1.SelectAll()
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        RichTextBox1.Clear()
        intUpDate_flg = UPDATE_FLAG
    End Sub

    Private Sub RichTextBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RichTextBox2.ContextMenu = Me.ContextMenu2
        End If
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        RichTextBox2.SelectAll()
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        RichTextBox2.Clear()
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        RichTextBox2.Copy()
    End Sub
    ''' <summary>
    ''' Builds SQL from the comma fields of a dragged item. Example: "L,COLUMN,T,a,b" gives "SELECT
    ''' [T].[a],[T].[b] FROM [T];". SELECT, UPDATE and INSERT need at least four fields, or the
    ''' index throws. UPDATE uses only the first column, with "?" left for the user to fill in. An
    ''' unknown strType returns Nothing.
    ''' </summary>
    Private Function CreateSQL(ByVal itm As String, Optional ByVal strType As String = "SELECT") As String
        Dim lstCol() As String
        lstCol = itm.Split(",")
        Dim i As Integer
        Dim strSQL As String
        Dim strValues As String
        Select Case strType
            Case "SELECT"
                strSQL = "SELECT [" & lstCol(2) & "].[" & lstCol(3) & "]"
                For i = 4 To lstCol.GetUpperBound(0)
                    strSQL = strSQL & ",[" & lstCol(2) & "].[" & lstCol(i) & "]"
                Next
                strSQL = strSQL & " FROM [" & lstCol(2) & "];"
            Case "UPDATE"
                strSQL = "UPDATE [" & lstCol(2) & "] SET [" & lstCol(2) & "].[" & lstCol(3) & "] WHERE ?;"
            Case "INSERT"
                strSQL = "INSERT INTO [" & lstCol(2) & "] ([" & lstCol(2) & "].[" & lstCol(3) & "]"
                strValues = ") VALUES (?"
                For i = 4 To lstCol.GetUpperBound(0)
                    strSQL = strSQL & ",[" & lstCol(2) & "].[" & lstCol(i) & "]"
                    strValues = strValues & ",?"
                Next
                strSQL = strSQL & strValues & ");"
            Case "NAME"
                If lstCol(1) = "TABLE" Then
                    strSQL = "[" & lstCol(2) & "]"
                Else
                    strSQL = "[" & lstCol(2) & "].[" & lstCol(3) & "]"
                End If
        End Select
        ' Every caller puts the result into the editor, which is a change to the text.
        intUpDate_flg = UPDATE_FLAG
        Return strSQL
    End Function
    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        ' Appends the name at the end of the text, not at the caret.
        RichTextBox1.Text += CreateSQL(strItem, "NAME")
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        RichTextBox1.Text = CreateSQL(strItem, "SELECT")
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        RichTextBox1.Text = CreateSQL(strItem, "UPDATE")
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        RichTextBox1.Text = CreateSQL(strItem, "INSERT")

    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click

    End Sub
    ''' <summary>
    ''' Loads a file into the editor without a dialog or prompt, as opening does. Set before the
    ''' form is shown, it makes frmSub_Load read the same file again, because strOpenFile is then
    ''' already set.
    ''' </summary>
    Public WriteOnly Property FileLoad() As String
        Set(ByVal Value As String)
            Console.WriteLine(Value)
            RichTextBox1.Text = ""
            strOpenFile = Value
            RichTextBox1.Text = File.ReadAllText(strOpenFile, System.Text.Encoding.GetEncoding(932))
            Text = PathCut(strOpenFile)
            intUpDate_flg = UPDATE_FLAG_NONE
        End Set
    End Property


    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        ' Fires for loads made by code as well, so every loader clears the flag after setting
        ' Text.
        intUpDate_flg = UPDATE_FLAG

    End Sub


    Private Sub RichTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBox1.KeyPress

    End Sub

    Private Sub RichTextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyUp
        ' Reapplies the shared font and colour after each key release, so the editor keeps the one
        ' configured style.
        RichTextBox1.Font = fontFont
        RichTextBox1.ForeColor = fontColor

    End Sub

End Class
