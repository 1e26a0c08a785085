' Runs the main MDI window of a database query tool. At load it checks a license, builds the
' status bar, restores the window bounds and tree font from stored settings, fills a syntax
' reference tree from data files and opens the connect dialog. Connection state is kept in the
' shared intMode: each handler sets it and then calls ModeChange, which enables the matching menu
' items and toolbar buttons and copies that state into the merged menu of each query window.
' Connecting rebuilds the table tree from clsDB schema queries and opens one empty frmSub window;
' disconnecting closes the child windows and clears that tree. On close the user must confirm, any
' connection is closed, and settings are written by PutReg.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32

Public Class frmMain

	''' <summary>
	''' TlbM is assigned only after InitializeComponent has created ToolBar1; assigned any earlier,
	''' it would receive Nothing.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加
        TlbM = ToolBar1
	End Sub

    ''' <summary>
    ''' The order of steps matters. The license check can end the process before anything is built.
    ''' The text panel is added first so that it is Panels.Item(0), which other handlers write to.
    ''' The mode is set to DISCONNECTED before the connect dialog runs.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DateTimePanel1 As DateTimePanel
        Dim DateTimePanel2 As DateTimePanel
        Dim oProgress As ProgressStatusBarPanel
        Dim oPanel As TextPanel
        Dim retItem As Integer

        '名前を新しいフォームにセットする
        Dim oNewSplash As New frmSplash()
        'フォームをロードして、表示する
        oNewSplash.Show()
        'イベントの組織化
        oNewSplash.Refresh()
        'オブジェクトを捨てる
        oNewSplash.Close()
        ' The splash form is painted once by Refresh and then closed and disposed at once, so it
        ' is visible only for the duration of that paint.
        oNewSplash.Dispose()
        'ライセンスチェック
        retItem = Check_License()
        ' End stops the whole application when Check_License returns 0, before any panel, setting
        ' or tree is loaded.
        If retItem = 0 Then
            End
        End If

        'ウィンドウを前面に表示
        Me.Activate()

        'ステータスバーの定義
        StatusBar1.ShowPanels = True
        ' Spring autosize lets this panel take whatever width the fixed-width panels leave, with
        ' 200 as its minimum.
        oPanel = New TextPanel
        With oPanel
            .Style = StatusBarPanelStyle.Text
            .Width = 200
            .Text = "Ready!"
            .AutoSize = StatusBarPanelAutoSize.Spring
        End With
        StatusBar1.Panels.Add(oPanel)
        ' The progress panel receives StatusBar1 in its constructor and becomes panel index 1,
        ' starting from a value of 0.
        oProgress = New ProgressStatusBarPanel(StatusBar1)
        With oProgress
            .Value = 0
            .Width = 150
        End With
        StatusBar1.Panels.Add(oProgress)
        ' The two DateTimePanel panels use the standard .NET format strings "d" (short date) and
        ' "T" (long time), and sit at indexes 2 and 3.
        DateTimePanel1 = New DateTimePanel
        With DateTimePanel1
            .Format = "d"
            .Alignment = HorizontalAlignment.Center
        End With
        StatusBar1.Panels.Add(DateTimePanel1)
        DateTimePanel2 = New DateTimePanel
        With DateTimePanel2
            .Format = "T"
            .Alignment = HorizontalAlignment.Center
        End With
        StatusBar1.Panels.Add(DateTimePanel2)

        'アプリケーション起動状態
        intMode = DISCONNECTED
        ' In DISCONNECTED, Connect is enabled and New, Open, Disconnect and the transaction items
        ' are disabled until a connection succeeds.
        ModeChange()
        'レジストリのフィールド情報取得
        If GetReg() = -1 Then
            ' The typFL bounds are applied only when GetReg returns -1. Any other result keeps the
            ' bounds set in the designer.
            SetDesktopBounds(typFL.posLoc.X, typFL.posLoc.Y, typFL.posSize.Width, typFL.posSize.Height)
        End If
        'レジストリのフォント情報取得
        fontFont = TreeView1.Font
        ' fontFont and fontColor are seeded with the tree's current values, so they serve as
        ' defaults for GetRegFont. The tree takes them back only when GetRegFont returns True.
        fontColor = TreeView1.ForeColor
        If GetRegFont(fontFont, fontColor) Then
            TreeView1.Font = fontFont
            TreeView1.ForeColor = fontColor
        End If

        'サブフォーム遅延化のため、ツリー・シンタックスの表示の位置移動
        Me.Text = "AssistantDB"
        ' The form is shown before the syntax tree is loaded and the modal connect dialog opens,
        ' so the main window is already visible behind that dialog.
        Me.Show()

        'シンタックスツリーのデータ作成
        SyntaxTreeRefresh()
        'アプリケーション起動はデータベース接続から開始
        ShowConnectDialog()

        'treeviewにドラッグドロップrtn設定
        AddHandler TreeView1.ItemDrag, AddressOf TreeView1_ItemDrag
    End Sub

    ''' <summary>
    ''' Opens one query window. An empty strFN gives a blank window; otherwise it is the path of a
    ''' file to open. intSubFormCnt only ever increases here. CONNECTED and CONNECTED_SUB_NOTHING
    ''' become CONNECTED_NONTRAN, while an open transaction keeps CONNECTED_TRAN.
    ''' </summary>
    Private Sub AddSubForm(ByVal strFN As String)
        Dim frmSub As New frmSub
        intSubFormCnt = intSubFormCnt + 1
        'トランザクション中はモードを変更しない
        If intMode <> CONNECTED_TRAN Then intMode = CONNECTED_NONTRAN
        ModeChange()
        ' MdiParent and strOpenFile are set before Show, so both are already in place when the
        ' child's Load runs on that first Show.
        frmSub.MdiParent = Me
        frmSub.strOpenFile = strFN
        frmSub.Show()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button's position in Buttons selects the action. Indexes 1, 2 and 4 reuse the
        ' Connect, Disconnect and New menu handlers, so the toolbar and the menu share one path.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 1  '接続
                MenuItem2_Click(sender, e)
            Case 2  '切断
                MenuItem3_Click(sender, e)
            Case 4  '新規
                MenuItem5_Click(sender, e)
            Case 5  '開く
        End Select
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ShowConnectDialog()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when intSubFormActiveCnt is above zero, then closes every child
    ''' window. The database is disconnected and the tree cleared only if that count, which this
    ''' form reads but never changes, has reached zero after the loop.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim frmForm As Form
        Dim dlgResult As DialogResult
        If (intSubFormActiveCnt > 0) Then   'ウィンドウが開かれている場合メッセージ
            dlgResult = MessageBox.Show("すべてのウィンドウを閉じてデータベースから切断します。" & vbCrLf & _
                        "よろしいですか？", _
                        "切断確認", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question)
            ' With Option Strict Off, the DialogResult is compared with vbNo by value; both equal
            ' 7.
            If dlgResult = vbNo Then
                Exit Sub
            End If
        End If
        ' Each pass closes and disposes whichever child is currently active. ActiveMdiChild then
        ' moves to a remaining child, and the loop ends when it returns Nothing.
        Do
            frmForm = Me.ActiveMdiChild()
            If frmForm Is Nothing Then Exit Do       'フォームが無い時
            frmForm.Close()
            frmForm.Dispose()
        Loop
        If intSubFormActiveCnt = 0 Then     'サブフォームがすべて閉じられた時
            Me.Text = "AssistantDB"
            'データベース切断
            clsDB.DB_Disconnect()
            '情報の消去
            StatusBar1.Panels.Item(0).Text = ""
            ' Only the table tree and the source text are cleared. The syntax tree in TreeView2
            ' does not depend on the connection and stays.
            TreeView1.Nodes.Clear()
            intMode = DISCONNECTED
            ModeChange()
        End If
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        AddSubForm("")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim strFN As String
        strFN = GetOpenFileName()
        ' An empty string from GetOpenFileName means the dialog was cancelled, so no window is
        ' opened.
        If strFN <> "" Then AddSubForm(strFN)
    End Sub

    ''' <summary>
    ''' Returns the chosen path, or "" on cancel. FilterIndex 1 preselects the *.sql filter.
    ''' CheckFileExists means only an existing file can be returned, and RestoreDirectory puts the
    ''' process's current directory back after the dialog closes.
    ''' </summary>
    Function GetOpenFileName() As String
        Dim ofd As New System.Windows.Forms.OpenFileDialog()
        ofd.FileName = ""
        ofd.InitialDirectory = ""
        ofd.Filter = "SQLファイル(*.sql)|*.sql|すべてのファイル(*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "開くファイルを選択してください"
        ofd.RestoreDirectory = True
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        If ofd.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を返す
            Return ofd.FileName
        End If
        Return ""
    End Function

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A close that was already cancelled is left as it is, without asking. Any connected mode,
    ''' including CONNECTED_TRAN, is disconnected without a commit or rollback here. PutReg then
    ''' stores the typFL bounds kept up to date by the resize and move handlers.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim dlgResult As DialogResult
        If e.Cancel Then Exit Sub
        dlgResult = MessageBox.Show("AssistantDBを終了します。" & vbCr & _
                    "よろしいですか？", _
                    "終了確認", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question)
        If dlgResult = vbNo Then
            e.Cancel = True
            Exit Sub
        End If
        'データベースの接続状態の場合切断する
        If intMode <> DISCONNECTED Then clsDB.DB_Disconnect()
        'レジストリ書込み
        If PutReg() = -1 Then
            '異常終了
        End If
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click

    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click

    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click

    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        ' The return value is not checked, and the mode changes to CONNECTED_TRAN whatever the
        ' result.
        clsDB.DB_Transaction("BEGINTRANS")
        ' CONNECTED_TRAN disables Begin and enables Commit and Rollback. It also stops AddSubForm
        ' and frmMain_MdiChildActivate from changing the mode until the transaction ends.
        intMode = CONNECTED_TRAN
        ModeChange()
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        ' The mode returns to CONNECTED_NONTRAN whatever DB_Transaction returns.
        clsDB.DB_Transaction("COMMIT")
        ' Returns to CONNECTED_NONTRAN even when no query window is open. Only
        ' frmMain_MdiChildActivate sets CONNECTED_SUB_NOTHING.
        intMode = CONNECTED_NONTRAN
        ModeChange()
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        ' Rollback follows the same steps as Commit: its result is not checked, and the mode
        ' returns to CONNECTED_NONTRAN.
        clsDB.DB_Transaction("ROLLBACK")
        intMode = CONNECTED_NONTRAN
        ModeChange()
    End Sub

    ''' <summary>
    ''' fontFont and fontColor are seeded from TreeView1 before the dialog opens, and on OK whatever
    ''' they then hold is applied. On any other result nothing changes and nothing is saved. The
    ''' dialog is disposed first, because only its result is needed afterwards.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Dim frmPrp As New frmProperty
        Dim dlgResult As DialogResult
        Dim objForm As Form
        Dim nCnt As Integer

        fontFont = TreeView1.Font
        fontColor = TreeView1.ForeColor

        'プロパティーダイアログを表示
        dlgResult = frmPrp.ShowDialog()
        frmPrp.Dispose()

        If dlgResult = System.Windows.Forms.DialogResult.OK Then
            TreeView1.Font = fontFont
            TreeView1.ForeColor = fontColor

            TreeView2.Font = fontFont
            TreeView2.ForeColor = fontColor

            RichTextBox1.Font = fontFont
            RichTextBox1.ForeColor = fontColor

            For nCnt = 0 To Me.MdiChildren.Length - 1
                objForm = Me.MdiChildren(nCnt)
                ' With Option Strict Off, this assignment converts at run time, so every MDI child
                ' must be a frmSub for the loop to complete.
                Dim frmSub As frmSub = objForm

                frmSub.RichTextBox1.Font = fontFont
                frmSub.RichTextBox1.ForeColor = fontColor

                frmSub.RichTextBox2.Font = fontFont
                frmSub.RichTextBox2.ForeColor = fontColor

                frmSub.DataGrid1.Font = fontFont
                frmSub.DataGrid1.ForeColor = fontColor
            Next nCnt

            'レジストリ書き込み（フォント情報）
            PutRegFont(fontFont, fontColor)
        End If
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        Try
            ' ShowHelp opens the .chm file from the program's folder. Any exception is caught and
            ' dropped, so a failure shows nothing.
            System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\AssistantDB.chm")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        Dim frmVer As New VerInfoDialog
        frmVer.ShowDialog()
    End Sub

    Private Function GetCtrlIndex(ByVal frmForm As Form, ByVal strName As String) As Integer
        '////////////////////////////////////////////////////////
        '//  機能
        '//      Controlのindexを取得する
        '//  引数
        '//      frmForm     対象フォーム
        '//      strName     コントロール名
        '//  戻り値
        '//      成功時      指定したコントロール番号
        '//       〃 -1      指定したコントロールがない
        '////////////////////////////////////////////////////////
        Dim nCount As Integer
        ' Only the form's top-level Controls are scanned, not controls nested inside containers.
        ' Names must match exactly, the first match wins, and -1 is returned when none matches.
        GetCtrlIndex = -1
        For nCount = 0 To frmForm.Controls.Count - 1
            If frmForm.Controls(nCount).Name = strName Then
                Return nCount
            End If
        Next
    End Function

    Private Sub ShowConnectDialog()
        Dim frmCon As New frmConnect
        Dim dlgResult As DialogResult
        ' The dialog is disposed straight after ShowDialog. Its outcome reaches this form through
        ' intMode and clsDB, not through properties of the dialog.
        dlgResult = frmCon.ShowDialog()
        frmCon.Dispose()
        ' Cancel only clears the status text. Any other result acts only if the connect dialog has
        ' set intMode to CONNECTED.
        If dlgResult = DialogResult.Cancel Then
            '情報の消去
            StatusBar1.Panels.Item(0).Text = ""
        Else
            If intMode = CONNECTED Then
                ' The title shows clsDB.DB_File and panel 0 shows clsDB.DB_Source. These are the
                ' values cleared again by Disconnect.
                Me.Text = "AssistantDB-" & clsDB.DB_File
                StatusBar1.Panels.Item(0).Text = clsDB.DB_Source
                TreeRefresh()
                ' After a connect, the table tree is rebuilt and one empty query window is opened
                ' before the mode drops to CONNECTED_NONTRAN.
                AddSubForm("")
                intMode = CONNECTED_NONTRAN
                ModeChange()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds three levels. The root is named DB_File and tagged DATABASE. Under it, each
    ''' TABLE_NAME row of the table schema becomes a TABLE node, and each row of that table's schema
    ''' becomes a FIELD node. For example, table Emp with columns ID and Name gives root &gt; Emp
    ''' &gt; ID, Name. TreeView1_ItemDrag relies on these tags.
    ''' </summary>
    Private Sub TreeRefresh()
        Dim dt_r As DataTable
        Dim r As DataRow
        Dim c As DataColumn
        Dim dt_s As DataTable
        Dim nCount As Integer
        Dim node1, node2, node3 As TreeNode
        With TreeView1
            .Nodes.Clear()
            node1 = .Nodes.Add(clsDB.DB_File)
            node1.ImageIndex = 0
            node1.SelectedImageIndex = 0
            node1.Tag = "DATABASE"
            dt_s = clsDB.DB_GetDataBaseSchema("TABLE", "")
            '2004/02/06 DB_GetDataBaseSchema()の取得データの仕様が修正されたため。
            For nCount = 0 To dt_s.Rows.Count - 1
                With node1
                    'テーブル表示
                    node2 = .Nodes.Add(dt_s.Rows(nCount).Item("TABLE_NAME").ToString)
                    node2.ImageIndex = 1
                    node2.SelectedImageIndex = 2
                    node2.Tag = "TABLE"
                    'フィールド名の表示
                    dt_r = clsDB.DB_GetSchemaTable(dt_s.Rows(nCount).Item("TABLE_NAME").ToString)
                    For Each r In dt_r.Rows
                        ' The columns are scanned only to find the one named "ColumnName"; each
                        ' schema row adds one field node, from that column's value. Image indexes
                        ' 3 and 4 give fields a different icon when selected.
                        For Each c In dt_r.Columns
                            If c.ColumnName = "ColumnName" Then
                                node3 = node2.Nodes.Add(r.Item(c).ToString)
                                node3.ImageIndex = 3
                                node3.SelectedImageIndex = 4
                                node3.Tag = "FIELD"
                            End If
                        Next
                    Next

                End With
            Next
        End With
    End Sub

    ''' <summary>
    ''' DISCONNECTED is set at startup and after disconnect, and CONNECTED is the value
    ''' ShowConnectDialog expects after a successful connect. CONNECTED_NONTRAN and CONNECTED enable
    ''' the same items, and a value not listed leaves every item as it was.
    ''' </summary>
    Private Sub ModeChange()
        Select Case intMode
            Case CONNECTED_NONTRAN, CONNECTED
                MenuItem2.Enabled = False       '接続
                MenuItem3.Enabled = True        '切断
                MenuItem5.Enabled = True        '新規
                MenuItem6.Enabled = True        '開く
                MenuItem11.Enabled = True       '終了
                MenuItem25.Enabled = True       'エクスポート
                MenuItem26.Enabled = True       'インポート
                MenuItem28.Enabled = False      '最適化
                MenuItem31.Enabled = True       'トランザクション－開始
                MenuItem32.Enabled = False      'トランザクション－コミット
                MenuItem33.Enabled = False      'トランザクション－ロールバック
                MenuItem35.Enabled = True       'プロパティー
                MenuItem37.Enabled = True       'ヘルプ
                MenuItem38.Enabled = True       'バージョン情報
                MenuItem8.Enabled = True        '最新の情報に更新

                'ツールバーの設定
                ToolBarButton1.Enabled = False       '接続ボタン
                ToolBarButton2.Enabled = True       '切断ボタン
                ToolBarButton3.Enabled = True       '新規
                ToolBarButton4.Enabled = True       '開く
                ToolBarButton5.Enabled = True       '上書保存
                ToolBarButton6.Enabled = True       '切り取り
                ToolBarButton7.Enabled = True       'コピー
                ToolBarButton8.Enabled = True       '貼り付け
                ToolBarButton9.Enabled = True       '検索
                ToolBarButton10.Enabled = True      '実行
                ToolBarButton11.Enabled = True       '中止
                ToolBarButton17.Enabled = True       '元に戻す
                ToolBarButton18.Enabled = True       'やり直し
            ' Compared with CONNECTED_NONTRAN, this mode only swaps the transaction items: Begin
            ' is disabled, and Commit and Rollback are enabled.
            Case CONNECTED_TRAN
                MenuItem2.Enabled = False       '接続
                MenuItem3.Enabled = True        '切断
                MenuItem5.Enabled = True        '新規
                MenuItem6.Enabled = True        '開く
                MenuItem11.Enabled = True       '終了
                MenuItem25.Enabled = True       'エクスポート
                MenuItem26.Enabled = True       'インポート
                MenuItem28.Enabled = False      '最適化
                MenuItem31.Enabled = False      'トランザクション－開始
                MenuItem32.Enabled = True       'トランザクション－コミット
                MenuItem33.Enabled = True       'トランザクション－ロールバック
                MenuItem35.Enabled = True       'プロパティー
                MenuItem37.Enabled = True       'ヘルプ
                MenuItem38.Enabled = True       'バージョン情報
                MenuItem8.Enabled = True        '最新の情報に更新

                'ツールバーの設定
                ToolBarButton1.Enabled = False       '接続ボタン
                ToolBarButton2.Enabled = True       '切断ボタン
                ToolBarButton3.Enabled = True       '新規
                ToolBarButton4.Enabled = True       '開く
                ToolBarButton5.Enabled = True       '上書保存
                ToolBarButton6.Enabled = True       '切り取り
                ToolBarButton7.Enabled = True       'コピー
                ToolBarButton8.Enabled = True       '貼り付け
                ToolBarButton9.Enabled = True       '検索
                ToolBarButton10.Enabled = True      '実行
                ToolBarButton11.Enabled = True       '中止
                ToolBarButton17.Enabled = True       '元に戻す
                ToolBarButton18.Enabled = True       'やり直し

            ' This mode is used when no query window is active. Every transaction item is off, and
            ' on the toolbar only Disconnect and New stay enabled.
            Case CONNECTED_SUB_NOTHING
                MenuItem2.Enabled = False       '接続
                MenuItem3.Enabled = True        '切断
                MenuItem5.Enabled = True        '新規
                MenuItem6.Enabled = True        '開く
                MenuItem11.Enabled = True       '終了
                MenuItem25.Enabled = True       'エクスポート
                MenuItem26.Enabled = True       'インポート
                MenuItem28.Enabled = False      '最適化
                MenuItem31.Enabled = False      'トランザクション－開始
                MenuItem32.Enabled = False      'トランザクション－コミット
                MenuItem33.Enabled = False      'トランザクション－ロールバック
                MenuItem35.Enabled = True       'プロパティー
                MenuItem37.Enabled = True       'ヘルプ
                MenuItem38.Enabled = True       'バージョン情報
                MenuItem8.Enabled = True        '最新の情報に更新

                'ツールバーの設定
                ToolBarButton1.Enabled = False       '接続ボタン
                ToolBarButton2.Enabled = True       '切断ボタン
                ToolBarButton3.Enabled = True       '新規
                ToolBarButton4.Enabled = False       '開く
                ToolBarButton5.Enabled = False       '上書保存
                ToolBarButton6.Enabled = False       '切り取り
                ToolBarButton7.Enabled = False       'コピー
                ToolBarButton8.Enabled = False       '貼り付け
                ToolBarButton9.Enabled = False       '検索
                ToolBarButton10.Enabled = False     '実行
                ToolBarButton11.Enabled = False     '中止
                ToolBarButton17.Enabled = False       '元に戻す
                ToolBarButton18.Enabled = False       'やり直し
            ' This is the only listed mode that enables Connect and MenuItem28, and it enables
            ' just the Connect toolbar button. Exit, Properties, Help and Version are enabled in
            ' every listed mode.
            Case DISCONNECTED      '起動時から
                MenuItem2.Enabled = True        '接続
                MenuItem3.Enabled = False       '切断
                MenuItem5.Enabled = False       '新規
                MenuItem6.Enabled = False       '開く
                MenuItem11.Enabled = True       '終了
                MenuItem25.Enabled = False      'エクスポート
                MenuItem26.Enabled = False      'インポート
                MenuItem28.Enabled = True       '最適化
                MenuItem31.Enabled = False      'トランザクション－開始
                MenuItem32.Enabled = False      'トランザクション－コミット
                MenuItem33.Enabled = False      'トランザクション－ロールバック
                MenuItem35.Enabled = True       'プロパティー
                MenuItem37.Enabled = True       'ヘルプ
                MenuItem38.Enabled = True       'バージョン情報
                MenuItem8.Enabled = False        '最新の情報に更新

                'ツールバーの設定
                ToolBarButton1.Enabled = True       '接続ボタン
                ToolBarButton2.Enabled = False       '切断ボタン
                ToolBarButton3.Enabled = False       '新規
                ToolBarButton4.Enabled = False       '開く
                ToolBarButton5.Enabled = False       '上書保存
                ToolBarButton6.Enabled = False       '切り取り
                ToolBarButton7.Enabled = False       'コピー
                ToolBarButton8.Enabled = False       '貼り付け
                ToolBarButton9.Enabled = False       '検索
                ToolBarButton10.Enabled = False      '実行ボタン
                ToolBarButton11.Enabled = False      '中止ボタン
                ToolBarButton17.Enabled = False       '元に戻す
                ToolBarButton18.Enabled = False       'やり直し
        End Select

        ' Mono builds a query window's merged menu once, from copies of these items, and the copies
        ' keep the Enabled of that moment; on Windows the merged items share it with these.
        For Each child As Form In Me.MdiChildren
            MergedEnabled(Me.Menu.MenuItems, child.MergedMenu.MenuItems)
        Next
    End Sub

    ''' <summary>
    ''' Gives each merged item the Enabled of the item with the same Text and MergeOrder, through
    ''' the submenus.
    ''' </summary>
    Private Sub MergedEnabled(ByVal items As Menu.MenuItemCollection, ByVal merged As Menu.MenuItemCollection)
        For Each item As MenuItem In items
            For Each copy As MenuItem In merged
                ' Items are paired only by Text and MergeOrder, and recursion follows only matched
                ' pairs. When two items share both values, a copy that matches both ends up with
                ' the later item's Enabled.
                If copy.Text = item.Text AndAlso copy.MergeOrder = item.MergeOrder Then
                    copy.Enabled = item.Enabled
                    MergedEnabled(item.MenuItems, copy.MenuItems)
                End If
            Next
        Next
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The position is recorded on every resize and move, so PutReg at close writes the last
        ' bounds. A minimized window's bounds lie off the desktop and are not recorded.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        typFL.posLoc = Me.Location
        typFL.posSize = Me.Size
    End Sub

    Private Sub frmMain_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' As on resize, a maximized window's bounds are still recorded, so the saved size can be
        ' the maximized one.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        typFL.posLoc = Me.Location
        typFL.posSize = Me.Size
    End Sub

    ''' <summary>
    ''' With no query window counted as active, CONNECTED_SUB_NOTHING disables the editing and run
    ''' buttons but keeps Disconnect and New. An open transaction keeps CONNECTED_TRAN, so that it
    ''' can still be ended.
    ''' </summary>
    Private Sub frmMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate
        ' When the count is above zero nothing changes here. Leaving CONNECTED_SUB_NOTHING
        ' therefore depends on AddSubForm, Commit or Rollback setting another mode.
        If intSubFormActiveCnt = 0 And intMode <> CONNECTED_TRAN Then
            intMode = CONNECTED_SUB_NOTHING
            ModeChange()
        End If
    End Sub

    ''' <summary>
    ''' Builds comma-separated text of the button, the tag, the table and the fields. A left drag of
    ''' table Emp with fields ID and Name gives "L,TABLE,Emp,ID,Name". A right drag of field ID
    ''' gives "R,FIELD,Emp,ID", because field nodes have no children. This handler is attached to
    ''' TreeView1 only, in frmMain_Load.
    ''' </summary>
    Public Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs)
        Dim treeview As System.Windows.Forms.TreeView = sender
        Dim LorR As String
        Dim i, num As Integer
        Dim set_data As String

        'ｸﾞﾙｰﾌﾟノード以外ドラッグデータをセット
        treeview.SelectedNode = e.Item
        ' The dragged node is selected first, so every use of SelectedNode below refers to it.
        ' Dragging the DATABASE root starts no drag.
        treeview.Focus()
        If treeview.SelectedNode.Tag = "DATABASE" Then
            Return
        End If

        'ドラッグデータを作成
        If e.Button = Windows.Forms.MouseButtons.Left Then
            LorR = "L"
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            LorR = "R"
        Else
            ' Buttons other than left and right start no drag.
            Return
        End If

        'データベース情報をｾｯﾄ
        set_data = LorR & "," & treeview.SelectedNode.Tag

        'テーブル名をｾｯﾄ
        If treeview.SelectedNode.Tag = "TABLE" Then
            set_data = set_data + "," + treeview.SelectedNode.Text
        Else
            set_data = set_data + "," + treeview.SelectedNode.Parent.Text
            set_data = set_data + "," + treeview.SelectedNode.Text
        End If

        'フィールド名をｾｯﾄ
        num = treeview.SelectedNode.GetNodeCount(True)
        For i = 0 To num - 1
            set_data = set_data + "," + treeview.SelectedNode.Nodes(i).Text
        Next

        ' The data is a plain String, and DragDropEffects.All lets the drop target choose any
        ' effect.
        treeview.DoDragDrop(set_data, DragDropEffects.All)

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' The whole table tree is rebuilt from the current schema, so expanded nodes and the
        ' selection are lost.
        TreeRefresh()
    End Sub

    ''' <summary>
    ''' Loads four files, read with code page 932. define.dat and operation.dat fill two categories
    ''' under one root, while function.dat and type.dat each make their own root. Each item node's
    ''' Tag holds the text that TreeView2_AfterSelect shows.
    ''' </summary>
    Private Sub SyntaxTreeRefresh()
        Dim item As String
        Dim div As Integer = 0
        Dim sr As System.IO.StreamReader
        Dim node1, node2, node3 As TreeNode

        ' Any exception, such as a missing .dat file, stops the loading of every file after it.
        ' Nodes already added stay in TreeView2, and the file being read is closed.
        Try
            RichTextBox1.Clear()

            With TreeView2
                .Nodes.Clear()
                node1 = .Nodes.Add("SQL構文")
                node1.ImageIndex = 0
                node1.SelectedImageIndex = 1
                node1.Tag = "SQL構文"
            End With

            '＊＊＊＊＊データ定義
            With node1
                node2 = .Nodes.Add("データ定義")
                node2.ImageIndex = 0
                node2.SelectedImageIndex = 1
                node2.Tag = "データ定義"

                ' Line format: after "#####" the next line names a new item node. After "*****"
                ' the next line replaces that node's Tag. Any other line is appended to the Tag
                ' with CRLF, and div returns to 0 after every content line. For example, "#####",
                ' "SELECT", "*****", "Reads rows.", "FROM t" gives a node SELECT whose Tag is
                ' "Reads rows.\r\nFROM t\r\n".
                sr = New System.IO.StreamReader(Application.StartupPath & "\define.dat", System.Text.Encoding.GetEncoding(932))
                div = 0
                While sr.Peek() <> -1
                    item = sr.ReadLine()
                    If item = "#####" Then
                        div = 1
                    ElseIf item = "*****" Then
                        div = 2
                    Else
                        Select Case div
                            Case 0  'インフォメーション
                                node3.Tag += item & vbCrLf
                            Case 1  '項目名
                                node3 = node2.Nodes.Add(item)
                                node3.ImageIndex = 0
                                node3.SelectedImageIndex = 1
                            Case 2  'インフォメーション
                                node3.Tag = item & vbCrLf
                        End Select
                        div = 0
                    End If
                End While
                sr.Close()

                '＊＊＊＊＊データ操作
                node2 = .Nodes.Add("データ操作")
                node2.ImageIndex = 0
                node2.SelectedImageIndex = 1
                node2.Tag = "データ操作"

                sr = New System.IO.StreamReader(Application.StartupPath & "\operation.dat", System.Text.Encoding.GetEncoding(932))
                div = 0
                While sr.Peek() <> -1
                    item = sr.ReadLine()
                    If item = "#####" Then
                        div = 1
                    ElseIf item = "*****" Then
                        div = 2
                    Else
                        Select Case div
                            Case 0  'インフォメーション
                                node3.Tag += item & vbCrLf
                            Case 1  '項目名
                                node3 = node2.Nodes.Add(item)
                                node3.ImageIndex = 0
                                node3.SelectedImageIndex = 1
                            Case 2  'インフォメーション
                                node3.Tag = item & vbCrLf
                        End Select
                        div = 0
                    End If
                End While
                sr.Close()

            End With

            With TreeView2
                '＊＊＊＊＊集計関数
                node1 = .Nodes.Add("集計関数")
                node1.ImageIndex = 0
                node1.SelectedImageIndex = 1
                node1.Tag = "集計関数"

                ' For function.dat and type.dat, node1 is a new top-level root and node2 holds the
                ' current item. The parse rules are otherwise the same as above.
                sr = New System.IO.StreamReader(Application.StartupPath & "\function.dat", System.Text.Encoding.GetEncoding(932))
                div = 0
                While sr.Peek() <> -1
                    item = sr.ReadLine()
                    If item = "#####" Then
                        div = 1
                    ElseIf item = "*****" Then
                        div = 2
                    Else
                        Select Case div
                            Case 0  'インフォメーション
                                node2.Tag += item & vbCrLf
                            Case 1  '項目名
                                node2 = node1.Nodes.Add(item)
                                node2.ImageIndex = 0
                                node2.SelectedImageIndex = 1
                            Case 2  'インフォメーション
                                node2.Tag = item & vbCrLf
                        End Select
                        div = 0
                    End If
                End While
                sr.Close()
            End With


            With TreeView2
                'データ型
                node1 = .Nodes.Add("SQLデータ型")
                node1.ImageIndex = 0
                node1.SelectedImageIndex = 1
                node1.Tag = "SQLデータ型"

                sr = New System.IO.StreamReader(Application.StartupPath & "\type.dat", System.Text.Encoding.GetEncoding(932))
                div = 0
                While sr.Peek() <> -1
                    item = sr.ReadLine()
                    If item = "#####" Then
                        div = 1
                    ElseIf item = "*****" Then
                        div = 2
                    Else
                        Select Case div
                            Case 0  'インフォメーション
                                node2.Tag += item & vbCrLf
                            Case 1  '項目名
                                node2 = node1.Nodes.Add(item)
                                node2.ImageIndex = 0
                                node2.SelectedImageIndex = 1
                            Case 2  'インフォメーション
                                node2.Tag = item & vbCrLf
                        End Select
                        div = 0
                    End If
                End While
                sr.Close()

            End With
        Catch ex As Exception
        Finally
            If Not IsNothing(sr) Then sr.Close()
        End Try

    End Sub

    Private Sub TreeView2_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterSelect
        Dim treeview As System.Windows.Forms.TreeView = sender
        ' Category and root nodes carry their own name as Tag, so selecting one shows that name.
        ' An item node shows its description.
        RichTextBox1.Text = treeview.SelectedNode.Tag
    End Sub

    Private Sub RichTextBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The context menu is attached on the first right mouse-down and stays attached after
            ' that.
            RichTextBox1.ContextMenu = ContextMenu1
        End If
    End Sub

    ''' <summary>
    ''' Copies RichTextBox1's current selection to the clipboard; with nothing selected, nothing is
    ''' copied.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        'ｺﾋﾟｰ処理（右クリック）
        RichTextBox1.Copy()
    End Sub

End Class
