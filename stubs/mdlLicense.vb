' Stand-in for the licence check. The real check is not among these sources and can't be had,
' so this one always refuses: it returns 0, and frmMain_Load then ends the program after the splash.
Module mdlLicense

    Public Function Check_License() As Integer
        Return 0
    End Function

End Module
