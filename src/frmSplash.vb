Public Class frmSplash

    ''' <summary>
    ''' Spins until Timer moves past two seconds, blocking the form meanwhile. Timer counts the
    ''' seconds since midnight, so the elapsed time is taken modulo a day.
    ''' </summary>
    Private Sub frmSplash_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim 開始時間 As Double
        開始時間 = DateAndTime.Timer

        Do

        Loop Until (DateAndTime.Timer - 開始時間 + 86400) Mod 86400 > 2
    End Sub
End Class
