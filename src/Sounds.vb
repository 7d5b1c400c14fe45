' Declares the winmm sndPlaySound call with two of its flag constants for playing sounds.
Option Explicit On 
Option Strict On

Module Sounds
    Public Declare Function sndPlaySound Lib "winmm.dll" Alias "sndPlaySoundA" (ByVal lpszSoundName As String, ByVal uFlags As Integer) As Integer

    Public Const SND_MEMORY As Integer = &H4
    Public Const SND_NOSTOP As Integer = &H10

End Module
