<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnect
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblDataBase As System.Windows.Forms.Label
    Friend WithEvents txtDataBase As System.Windows.Forms.TextBox
    Friend WithEvents cmdDataBase As System.Windows.Forms.Button
    Friend WithEvents chkPassWord As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassWord As System.Windows.Forms.TextBox
    Friend WithEvents chkWorkGroup As System.Windows.Forms.CheckBox
    Friend WithEvents txtWorkGroup As System.Windows.Forms.TextBox
    Friend WithEvents cmdWorkGroup As System.Windows.Forms.Button
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents lblUserPass As System.Windows.Forms.Label
    Friend WithEvents txtUserPass As System.Windows.Forms.TextBox
    Friend WithEvents chkPersist As System.Windows.Forms.CheckBox
    Friend WithEvents cmdConnect As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDataBase = New System.Windows.Forms.Label
        Me.txtDataBase = New System.Windows.Forms.TextBox
        Me.cmdDataBase = New System.Windows.Forms.Button
        Me.chkPassWord = New System.Windows.Forms.CheckBox
        Me.txtPassWord = New System.Windows.Forms.TextBox
        Me.chkWorkGroup = New System.Windows.Forms.CheckBox
        Me.txtWorkGroup = New System.Windows.Forms.TextBox
        Me.cmdWorkGroup = New System.Windows.Forms.Button
        Me.lblUserID = New System.Windows.Forms.Label
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.lblUserPass = New System.Windows.Forms.Label
        Me.txtUserPass = New System.Windows.Forms.TextBox
        Me.chkPersist = New System.Windows.Forms.CheckBox
        Me.cmdConnect = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'lblDataBase
        '
        Me.lblDataBase.Location = New System.Drawing.Point(16, 19)
        Me.lblDataBase.Name = "lblDataBase"
        Me.lblDataBase.Size = New System.Drawing.Size(100, 16)
        Me.lblDataBase.TabIndex = 0
        Me.lblDataBase.Text = "データベース"
        '
        'txtDataBase
        '
        Me.txtDataBase.Location = New System.Drawing.Point(120, 16)
        Me.txtDataBase.Name = "txtDataBase"
        Me.txtDataBase.Size = New System.Drawing.Size(240, 19)
        Me.txtDataBase.TabIndex = 1
        '
        'cmdDataBase
        '
        Me.cmdDataBase.Location = New System.Drawing.Point(368, 14)
        Me.cmdDataBase.Name = "cmdDataBase"
        Me.cmdDataBase.Size = New System.Drawing.Size(64, 23)
        Me.cmdDataBase.TabIndex = 2
        Me.cmdDataBase.Text = "参照..."
        '
        'chkPassWord
        '
        Me.chkPassWord.Location = New System.Drawing.Point(16, 46)
        Me.chkPassWord.Name = "chkPassWord"
        Me.chkPassWord.Size = New System.Drawing.Size(100, 20)
        Me.chkPassWord.TabIndex = 3
        Me.chkPassWord.Text = "ﾊﾟｽﾜｰﾄﾞ"
        '
        'txtPassWord
        '
        Me.txtPassWord.PasswordChar = "*"c
        Me.txtPassWord.Location = New System.Drawing.Point(120, 46)
        Me.txtPassWord.Name = "txtPassWord"
        Me.txtPassWord.Size = New System.Drawing.Size(240, 19)
        Me.txtPassWord.TabIndex = 4
        '
        'chkWorkGroup
        '
        Me.chkWorkGroup.Location = New System.Drawing.Point(16, 78)
        Me.chkWorkGroup.Name = "chkWorkGroup"
        Me.chkWorkGroup.Size = New System.Drawing.Size(100, 20)
        Me.chkWorkGroup.TabIndex = 5
        Me.chkWorkGroup.Text = "ﾜｰｸｸﾞﾙｰﾌﾟ"
        '
        'txtWorkGroup
        '
        Me.txtWorkGroup.Location = New System.Drawing.Point(120, 78)
        Me.txtWorkGroup.Name = "txtWorkGroup"
        Me.txtWorkGroup.Size = New System.Drawing.Size(240, 19)
        Me.txtWorkGroup.TabIndex = 6
        '
        'cmdWorkGroup
        '
        Me.cmdWorkGroup.Location = New System.Drawing.Point(368, 76)
        Me.cmdWorkGroup.Name = "cmdWorkGroup"
        Me.cmdWorkGroup.Size = New System.Drawing.Size(64, 23)
        Me.cmdWorkGroup.TabIndex = 7
        Me.cmdWorkGroup.Text = "参照..."
        '
        'lblUserID
        '
        Me.lblUserID.Location = New System.Drawing.Point(32, 109)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(84, 16)
        Me.lblUserID.TabIndex = 8
        Me.lblUserID.Text = "ﾕｰｻﾞID"
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(120, 106)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(120, 19)
        Me.txtUserID.TabIndex = 9
        '
        'lblUserPass
        '
        Me.lblUserPass.Location = New System.Drawing.Point(32, 137)
        Me.lblUserPass.Name = "lblUserPass"
        Me.lblUserPass.Size = New System.Drawing.Size(84, 16)
        Me.lblUserPass.TabIndex = 10
        Me.lblUserPass.Text = "ﾊﾟｽﾜｰﾄﾞ"
        '
        'txtUserPass
        '
        Me.txtUserPass.PasswordChar = "*"c
        Me.txtUserPass.Location = New System.Drawing.Point(120, 134)
        Me.txtUserPass.Name = "txtUserPass"
        Me.txtUserPass.Size = New System.Drawing.Size(120, 19)
        Me.txtUserPass.TabIndex = 11
        '
        'chkPersist
        '
        Me.chkPersist.Location = New System.Drawing.Point(16, 166)
        Me.chkPersist.Name = "chkPersist"
        Me.chkPersist.Size = New System.Drawing.Size(200, 20)
        Me.chkPersist.TabIndex = 12
        Me.chkPersist.Text = "Persist Security Info"
        '
        'cmdConnect
        '
        Me.cmdConnect.Location = New System.Drawing.Point(272, 198)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(76, 23)
        Me.cmdConnect.TabIndex = 13
        Me.cmdConnect.Text = "接続"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(356, 198)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 23)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "ｷｬﾝｾﾙ"
        '
        'frmConnect
        '
        Me.AcceptButton = Me.cmdConnect
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(448, 236)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdConnect)
        Me.Controls.Add(Me.chkPersist)
        Me.Controls.Add(Me.txtUserPass)
        Me.Controls.Add(Me.lblUserPass)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.lblUserID)
        Me.Controls.Add(Me.cmdWorkGroup)
        Me.Controls.Add(Me.txtWorkGroup)
        Me.Controls.Add(Me.chkWorkGroup)
        Me.Controls.Add(Me.txtPassWord)
        Me.Controls.Add(Me.chkPassWord)
        Me.Controls.Add(Me.cmdDataBase)
        Me.Controls.Add(Me.txtDataBase)
        Me.Controls.Add(Me.lblDataBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "データベース接続"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
