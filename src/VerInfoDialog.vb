''' <summary>
''' On load, shows APPTITLE and the running assembly's version, after バージョン, in two labels.
''' </summary>
Public Class VerInfoDialog

    Private Sub VerInfoDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = APPTITLE
        lblVersion.Text = "バージョン " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
    End Sub

End Class
