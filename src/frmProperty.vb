''' <summary>
''' Chooses the font and colour of the trees, the help text and the query windows. OK stores the
''' choice in fontFont and fontColor; ｷｬﾝｾﾙ leaves both as they were.
''' </summary>
Public Class frmProperty

    Private Sub frmProperty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblSample.Font = fontFont
        lblSample.ForeColor = fontColor
    End Sub

    Private Sub cmdFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFont.Click
        FontDialog1.Font = lblSample.Font
        FontDialog1.Color = lblSample.ForeColor
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            lblSample.Font = FontDialog1.Font
            lblSample.ForeColor = FontDialog1.Color
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        fontFont = lblSample.Font
        fontColor = lblSample.ForeColor
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
