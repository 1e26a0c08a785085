<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents optDown As System.Windows.Forms.RadioButton
    Public WithEvents optUp As System.Windows.Forms.RadioButton
    Public WithEvents chkMatchCase As System.Windows.Forms.CheckBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cboString As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdSearch As System.Windows.Forms.Button

    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.optDown = New System.Windows.Forms.RadioButton
        Me.optUp = New System.Windows.Forms.RadioButton
        Me.chkMatchCase = New System.Windows.Forms.CheckBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cboString = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optDown)
        Me.Frame1.Controls.Add(Me.optUp)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(216, 42)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(121, 75)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "検索方向"
        '
        'optDown
        '
        Me.optDown.BackColor = System.Drawing.SystemColors.Control
        Me.optDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDown.Location = New System.Drawing.Point(24, 44)
        Me.optDown.Name = "optDown"
        Me.optDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDown.Size = New System.Drawing.Size(80, 16)
        Me.optDown.TabIndex = 1
        Me.optDown.TabStop = True
        Me.optDown.Text = "下方向"
        '
        'optUp
        '
        Me.optUp.BackColor = System.Drawing.SystemColors.Control
        Me.optUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUp.Location = New System.Drawing.Point(24, 22)
        Me.optUp.Name = "optUp"
        Me.optUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUp.Size = New System.Drawing.Size(80, 16)
        Me.optUp.TabIndex = 0
        Me.optUp.TabStop = True
        Me.optUp.Text = "上方向"
        '
        'chkMatchCase
        '
        Me.chkMatchCase.BackColor = System.Drawing.SystemColors.Control
        Me.chkMatchCase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMatchCase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMatchCase.Location = New System.Drawing.Point(16, 48)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMatchCase.Size = New System.Drawing.Size(177, 23)
        Me.chkMatchCase.TabIndex = 2
        Me.chkMatchCase.Text = "大文字と小文字を区別する"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(352, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(105, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "ｷｬﾝｾﾙ"
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(352, 16)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(105, 23)
        Me.cmdSearch.TabIndex = 4
        Me.cmdSearch.Text = "検索"
        '
        'cboString
        '
        Me.cboString.BackColor = System.Drawing.SystemColors.Window
        Me.cboString.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboString.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboString.Location = New System.Drawing.Point(104, 16)
        Me.cboString.Name = "cboString"
        Me.cboString.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboString.Size = New System.Drawing.Size(233, 20)
        Me.cboString.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(86, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "検索する文字列"
        '
        'frmSearch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(472, 126)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.chkMatchCase)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cboString)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "検索"
        Me.TopMost = True
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
