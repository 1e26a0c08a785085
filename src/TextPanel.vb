''' <summary>
''' The status bar's text panel. frmMain keeps it at index 0 for "Ready!" and the data source.
''' </summary>
Public Class TextPanel
    Inherits StatusBarPanel
End Class
