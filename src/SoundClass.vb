' Plays ding.wav as a warning sound through the winmm PlaySound function.
Imports System.Media
Public Class SoundClass
    Declare Auto Function PlaySound Lib "winmm.dll" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer
    Sub Warnung()
        ' Flags &H20001 are SND_FILENAME plus SND_ASYNC, so the call returns immediately.
        PlaySound("ding.wav", 0, &H20001)
    End Sub
End Class
