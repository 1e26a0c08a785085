''' <summary>
''' An owner-drawn status bar panel that draws a bar for Value (0 to 100) when its StatusBar
''' raises DrawItem for it.
''' </summary>
Public Class ProgressStatusBarPanel
    Inherits StatusBarPanel

    Private _value As Integer
    Public Property Value() As Integer
        Get
            Return _value
        End Get
        Set(ByVal Value As Integer)
            _value = Value
            If Not Me.Parent Is Nothing Then Me.Parent.Invalidate()
        End Set
    End Property

    Sub New(ByVal bar As StatusBar)
        Me.Style = StatusBarPanelStyle.OwnerDraw
        AddHandler bar.DrawItem, AddressOf Bar_DrawItem
    End Sub

    Private Sub Bar_DrawItem(ByVal sender As Object, ByVal e As StatusBarDrawItemEventArgs)
        If Not e.Panel Is Me Then Exit Sub
        Dim rc As Rectangle = e.Bounds
        rc.Width = rc.Width * _value \ 100
        e.Graphics.FillRectangle(SystemBrushes.Highlight, rc)
    End Sub
End Class
