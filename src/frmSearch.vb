Public Class frmSearch
    Inherits System.Windows.Forms.Form
    Private txtOwner As RichTextBox
    Public Sub New()
        MyBase.New()

        'このフォームは Windows フォーム デザイナーで必要です。
        InitializeComponent()

        optDown.Checked = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Public WriteOnly Property SearchString() As String
        Set(ByVal Value As String)
            cboString.Text = Value
        End Set
    End Property

    Public WriteOnly Property OwnerForm() As Object
        Set(ByVal Value As Object)
            Me.txtOwner = CType(Value, RichTextBox)
        End Set
    End Property

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim nRet As Integer

        ' Case is matched only when chkMatchCase is checked.
        Dim cmpMethod As CompareMethod = IIf(chkMatchCase.Checked, CompareMethod.Binary, CompareMethod.Text)
        ' InStr counts from 1 and starts just past the current selection: start 4 and length 3
        ' search from character 8. Upward, InStrRev takes the last match that ends before the
        ' selection, and there is none before the first character.
        If optUp.Checked Then
            If txtOwner.SelectionStart > 0 Then nRet = InStrRev(txtOwner.Text, cboString.Text, txtOwner.SelectionStart, cmpMethod)
        Else
            nRet = InStr(txtOwner.SelectionStart + txtOwner.SelectionLength + 1, txtOwner.Text, cboString.Text, cmpMethod)
        End If
        ' No further match leaves the selection unchanged.
        If nRet = 0 Then
            Exit Sub
        End If
        ' InStr returns a 1-based position; SelectionStart is 0-based.
        txtOwner.SelectionStart = nRet - 1
        txtOwner.SelectionLength = Len(cboString.Text)
    End Sub
End Class
