' Holds the application's shared state (processing-mode codes, child-window counters, display font
' and color, one shared database object and the window position) and moves the window position and
' the font settings between it and the HKEY_LOCAL_MACHINE key named by REG_KEY. GetReg and PutReg
' read and write typFL, while GetRegFont and PutRegFont pass the font and color through their
' parameters. Each registry function returns -1 on success and 0 when the key is missing or a step
' throws. FncShowMessage turns an error number into a message box using the arrErrMsg table.
Option Explicit On

Module mdlAssistantDB

    '定数宣言
    Public Const APPTITLE As String = "AssistantDB"
    Public TlbM As ToolBar
    '処理モード
    Public intMode As Integer
    ''' <summary>
    ''' These are the values meant for intMode; DISCONNECTED is 9, not 5, so compare against the
    ''' names rather than numeric ranges.
    ''' </summary>
    Public Const CONNECTED_NONTRAN As Integer = 1       '単純接続モード
    Public Const CONNECTED_TRAN As Integer = 2          '接続トラン・モード
    Public Const CONNECTED As Integer = 3               '接続モード
    Public Const CONNECTED_SUB_NOTHING As Integer = 4   '接続モード　子画面がない
    Public Const DISCONNECTED As Integer = 9            '未接続モード
    'サブフォームカウンタ
    Public intSubFormCnt As Integer = -1
    Public intSubFormActiveCnt As Integer   'サブウィンドウアクティブカウンタ

    'フォントサイズと色
    Public fontFont As Font
    Public fontColor As Color

    '単一フォーム表示用　（単一レコード）にするか、画面（リスト）表示にするか
    Public Const TYPE_ACCESS As Integer = 0
    Public Const TYPE_MSDE As Integer = 1

    '＊ＭＤＩがグローバル変数にアクセス
    '変数宣言
    Public clsDB As New ClassDataBase       'データベースモジュールにアクセス
    Public strSearch() As String            '戻り値
    Public Const REG_KEY As String = "SOFTWARE\sample dev\ADB"

    '座標構造体宣言
    Structure MOVEPOS
        Public posLoc As Point
        Public posSize As Size
    End Structure
    ''' <summary>
    ''' GetReg fills this buffer from the registry and PutReg writes whatever it holds, so callers
    ''' read it after GetReg returns -1 and set it before calling PutReg.
    ''' </summary>
    Public typFL As New MOVEPOS

    'エラーメッセージ
    Public arrErrMsg(,) As String = {{"ｴﾗｰ 000", ""}, _
        {"入力ｴﾗｰ 001", "指定されたファイルはありません"}, _
        {"入力ｴﾗｰ 002", "データベースを指定してください"}, _
        {"入力ｴﾗｰ 003", "パスワードを入力してください"}, _
        {"入力ｴﾗｰ 004", "ワークグループファイルを指定してください"}, _
        {"入力ｴﾗｰ 005", "ユーザIDを入力してください"}, _
        {"入力ｴﾗｰ 006", "シーケンスエラー"}, _
        {"実行ｴﾗｰ 007", "トランザクション処理中です。" & vbCrLf & _
         "トランザクションを完了してください"}}

    'レジストリから ss-ee座標を取り出す
    Public Function GetReg() As Integer

        ' Returns -1 after loading the four position values into typFL, or 0 when the key is
        ' absent (typFL untouched) or a read throws. A single missing value falls back to its
        ' default, so a key without LOCATION X gives typFL.posLoc.X = 164.
        Try
            Dim RegKey As Microsoft.Win32.RegistryKey
            ' Opened read-only, which an account without the right to write the machine key may do.
            RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(REG_KEY, False)
            If Not IsNothing(RegKey) Then 'キーの存在確認
                typFL.posLoc.X = CInt(RegKey.GetValue("LOCATION X", 164))
                typFL.posLoc.Y = CInt(RegKey.GetValue("LOCATION Y", 111))
                typFL.posSize.Height = CInt(RegKey.GetValue("SIZE HEIGHT", 511))
                typFL.posSize.Width = CInt(RegKey.GetValue("SIZE WIDTH", 696))
                RegKey.Close() 'キーを閉じる
            Else
                Return 0
            End If
            Return -1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    'レジストリへ ss-ee座標を格納する
    Public Function PutReg() As Integer

        ' Opens the key for writing and creates it if absent. Writing under HKEY_LOCAL_MACHINE
        ' needs rights the account may lack, and in that case the exception is caught and 0 is
        ' returned.
        Try
            Dim RegKey As Microsoft.Win32.RegistryKey
            RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(REG_KEY, True)
            If IsNothing(RegKey) Then
                'キーがない場合作成する
                RegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(REG_KEY)
            End If
            'すべてのログインユーザが読み込めるようにするため
            'HKEY_LOCAL_MACHINEに値を書き込む
            RegKey.SetValue("LOCATION X", typFL.posLoc.X)
            RegKey.SetValue("LOCATION Y", typFL.posLoc.Y)
            RegKey.SetValue("SIZE HEIGHT", typFL.posSize.Height)
            RegKey.SetValue("SIZE WIDTH", typFL.posSize.Width)
            RegKey.Close() 'キーを閉じる
            Return -1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' ff and fc are replaced only when the key exists. The style is built by OR-ing flags, so FONT
    ''' BOLD and FONT UNDERLINE both "True" give Bold Or Underline. Missing values default to a
    ''' 9-point regular font and opaque black (A 255, R, G and B 0).
    ''' </summary>
    Public Function GetRegFont(ByRef ff As System.Drawing.Font, _
                ByRef fc As System.Drawing.Color) As Integer

        Try
            Dim RegKey As Microsoft.Win32.RegistryKey
            ' Opened read-only, which an account without the right to write the machine key may do.
            RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(REG_KEY, False)
            If Not IsNothing(RegKey) Then 'キーの存在確認
                Dim strFname As String = CStr(RegKey.GetValue("FONT NAME", "ＭＳ ゴシック"))
                Dim sngFsize As Single = CSng(RegKey.GetValue("FONT SIZE", 9))
                Dim enmStyle As System.Drawing.FontStyle = FontStyle.Regular
                ' PutRegFont stores Booleans as the strings "True" and "False", and this
                ' comparison converts them back.
                If RegKey.GetValue("FONT BOLD", "False") = True Then
                    enmStyle = FontStyle.Bold
                End If
                If RegKey.GetValue("FONT ITALIC", "False") = True Then
                    enmStyle = enmStyle Or FontStyle.Italic
                End If
                If RegKey.GetValue("FONT STRIKEOUT", "False") = True Then
                    enmStyle = enmStyle Or FontStyle.Strikeout
                End If
                If RegKey.GetValue("FONT UNDERLINE", "False") = True Then
                    enmStyle = enmStyle Or FontStyle.Underline
                End If
                ff = New System.Drawing.Font(strFname, sngFsize, enmStyle)
                ' Alpha comes first; a stored part outside 0 to 255 makes FromArgb throw, which
                ' the Catch turns into a return of 0.
                fc = Drawing.Color.FromArgb( _
                                CInt(RegKey.GetValue("COLOR A", 255)), _
                                CInt(RegKey.GetValue("COLOR R", 0)), _
                                CInt(RegKey.GetValue("COLOR G", 0)), _
                                CInt(RegKey.GetValue("COLOR B", 0)))

                RegKey.Close() 'キーを閉じる
            Else
                Return 0
            End If
            Return -1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' SetValue stores Integer values as numbers and other types (the Booleans, the Single size and
    ''' the Byte color parts) as text, which the CInt, CSng and Boolean conversions in GetRegFont
    ''' turn back. FONT STYLE is written too, but GetRegFont rebuilds the style from the four flags
    ''' instead.
    ''' </summary>
    Public Function PutRegFont(ByVal ff As System.Drawing.Font, _
                ByVal fc As System.Drawing.Color) As Integer

        Try
            Dim RegKey As Microsoft.Win32.RegistryKey
            RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(REG_KEY, True)
            If IsNothing(RegKey) Then
                'キーがない場合作成する
                RegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(REG_KEY)
            End If
            'すべてのログインユーザが読み込めるようにするため
            'HKEY_LOCAL_MACHINEに値を書き込む
            RegKey.SetValue("FONT BOLD", ff.Bold)
            RegKey.SetValue("FONT ITALIC", ff.Italic)
            RegKey.SetValue("FONT NAME", ff.Name)
            RegKey.SetValue("FONT SIZE", ff.Size)
            RegKey.SetValue("FONT STRIKEOUT", ff.Strikeout)
            RegKey.SetValue("FONT STYLE", ff.Style)
            RegKey.SetValue("FONT UNDERLINE", ff.Underline)
            RegKey.SetValue("COLOR A", fc.A)
            RegKey.SetValue("COLOR R", fc.R)
            RegKey.SetValue("COLOR G", fc.G)
            RegKey.SetValue("COLOR B", fc.B)
            RegKey.Close() 'キーを閉じる
            Return -1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the pressed button as an Integer DialogResult, which is 1 (OK) with only an OK
    ''' button. ERROR and INPUT_ERROR take the title and text from row intErrNo of arrErrMsg, which
    ''' has rows 0 to 7, so ("INPUT_ERROR", 2) shows row 2. A number outside that range throws here
    ''' uncaught. DB_ERROR puts intErrNo in the title and shows strErrMsg unchanged.
    ''' </summary>
    Public Function FncShowMessage(ByVal strTyp As String, _
            Optional ByVal intErrNo As Integer = 0, _
            Optional ByVal strErrMsg As String = "") As Integer

        Dim msgTitle As String              'メッセージタイトル
        Dim msgString As String             'メッセージ内容
        Dim msgButtons As MessageBoxButtons 'ボタン　アイコン指定定数
        Dim msgIcon As MessageBoxIcon       'アイコン指定定数

        Select Case strTyp
            Case "ERROR"
                msgTitle = arrErrMsg(intErrNo, 0)
                msgString = arrErrMsg(intErrNo, 1)
                msgButtons = MessageBoxButtons.OK
                msgIcon = MessageBoxIcon.Error
            Case "INPUT_ERROR"
                msgTitle = arrErrMsg(intErrNo, 0)
                msgString = arrErrMsg(intErrNo, 1)
                msgButtons = MessageBoxButtons.OK
                msgIcon = MessageBoxIcon.Error
            Case "DB_ERROR"
                msgTitle = "DBｱｸｾｽｴﾗｰ " & intErrNo
                msgString = strErrMsg
                msgButtons = MessageBoxButtons.OK
                msgIcon = MessageBoxIcon.Error
        End Select
        FncShowMessage = MessageBox.Show(msgString, msgTitle, msgButtons, msgIcon)

    End Function

End Module
