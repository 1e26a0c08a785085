''' <summary>
''' Connects to an Access database through clsDB. On success intMode becomes CONNECTED and the
''' dialog closes with OK; a failed connect leaves it open after DB_Connect has shown the error.
''' </summary>
Public Class frmConnect

    Private Sub cmdDataBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataBase.Click
        Dim strFN As String = GetFileName("Accessデータベース(*.mdb)|*.mdb|すべてのファイル(*.*)|*.*")
        If strFN <> "" Then txtDataBase.Text = strFN
    End Sub

    Private Sub cmdWorkGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWorkGroup.Click
        Dim strFN As String = GetFileName("ワークグループファイル(*.mdw)|*.mdw|すべてのファイル(*.*)|*.*")
        If strFN <> "" Then txtWorkGroup.Text = strFN
    End Sub

    Private Function GetFileName(ByVal strFilter As String) As String
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = strFilter
        OpenFileDialog1.CheckFileExists = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Return OpenFileDialog1.FileName
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns the row of arrErrMsg for the first input error, or 0 when the input is complete.
    ''' </summary>
    Private Function CheckInput() As Integer
        If txtDataBase.Text = "" Then Return 2
        If Not System.IO.File.Exists(txtDataBase.Text) Then Return 1
        If chkPassWord.Checked And txtPassWord.Text = "" Then Return 3
        If chkWorkGroup.Checked Then
            If txtWorkGroup.Text = "" Then Return 4
            If Not System.IO.File.Exists(txtWorkGroup.Text) Then Return 1
            If txtUserID.Text = "" Then Return 5
        End If
        Return 0
    End Function

    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        Dim intErr As Integer = CheckInput()
        If intErr > 0 Then
            FncShowMessage("INPUT_ERROR", intErr)
            Exit Sub
        End If

        With clsDB
            .DB_Type = TYPE_ACCESS
            .DB_Source = txtDataBase.Text
            .DB_PWD_Flg = chkPassWord.Checked
            .DB_PassWord = txtPassWord.Text
            .DB_WGF_Flg = chkWorkGroup.Checked
            .DB_WGFile = txtWorkGroup.Text
            .DB_WGUsr = txtUserID.Text
            .DB_WGPass = txtUserPass.Text
            .DB_ANG_Flg = chkPersist.Checked
        End With
        If clsDB.DB_Connect() Then
            intMode = CONNECTED
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
