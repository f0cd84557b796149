''' <summary>
''' Plays the application's audio feedback cues from WAV files stored under the application
''' directory. Each routine builds a WMS_RF3_ClassLibrary.Sound object for a fixed file below
''' g_AppPath and plays it. g_AppPath must therefore be set before any of these run; a relative or
''' empty value would point the player at the wrong folder.
''' </summary>
Module modSound

  ' Accessory functions available:
  '   Sound_OK()
  '   Sound_Beep()
  '   Sound_Beep3()
  '   Sound_Error()
  '   Sound_Attention()
  '   Sound_PickCompleted()
  '   Sound_ReceiptCompleted()
  '   Sound_Welcome()

  ' ----------------
  ' Sound functions
  ' ----------------

  Public Sub Sound_OK() ' OK sound
    ' A new player is created on each call and none is cached, so the file path is rebuilt from
    ' g_AppPath every time.
    Dim SoundPlayer As WMS_RF3_ClassLibrary.Sound
    SoundPlayer = New WMS_RF3_ClassLibrary.Sound(g_AppPath & "\Sounds\ok.wav")
    SoundPlayer.Play()
  End Sub

  Public Sub Sound_Beep() ' Beep sound
    Dim SoundPlayer As WMS_RF3_ClassLibrary.Sound
    ' Main calls this right after setting g_AppPath, so the path is already valid on that first
    ' call.
    SoundPlayer = New WMS_RF3_ClassLibrary.Sound(g_AppPath & "\Sounds\beep.wav")
    SoundPlayer.Play()
  End Sub

  Public Sub Sound_Beep3() ' Beep 3 times sound
    Dim SoundPlayer As WMS_RF3_ClassLibrary.Sound
    SoundPlayer = New WMS_RF3_ClassLibrary.Sound(g_AppPath & "\Sounds\beep3.wav")
    SoundPlayer.Play()
  End Sub

  Public Sub Sound_Error() ' Error sound
    Dim SoundPlayer As WMS_RF3_ClassLibrary.Sound
    SoundPlayer = New WMS_RF3_ClassLibrary.Sound(g_AppPath & "\Sounds\error.wav")
    SoundPlayer.Play()
  End Sub

  Public Sub Sound_Attention() ' Attention sound
    Dim SoundPlayer As WMS_RF3_ClassLibrary.Sound
    SoundPlayer = New WMS_RF3_ClassLibrary.Sound(g_AppPath & "\Sounds\attention.wav")
    SoundPlayer.Play()
  End Sub

  Public Sub Sound_PickCompleted() ' Picking List Completed sound
    Dim SoundPlayer As WMS_RF3_ClassLibrary.Sound
    ' Voice prompts live in the Sounds\voices subfolder, and their file names contain spaces, so
    ' each path must match the file on disk exactly.
    SoundPlayer = New WMS_RF3_ClassLibrary.Sound(g_AppPath & "\Sounds\voices\Picking List Completed.wav")
    SoundPlayer.Play()
  End Sub

  Public Sub Sound_ReceiptCompleted() ' Goods Receipt Completed sound
    Dim SoundPlayer As WMS_RF3_ClassLibrary.Sound
    SoundPlayer = New WMS_RF3_ClassLibrary.Sound(g_AppPath & "\Sounds\voices\Goods Receipt Completed.wav")
    SoundPlayer.Play()
  End Sub

  Public Sub Sound_Welcome() ' Welcome sound
    Dim SoundPlayer As WMS_RF3_ClassLibrary.Sound
    SoundPlayer = New WMS_RF3_ClassLibrary.Sound(g_AppPath & "\Sounds\voices\Welcome to CYSAZO WMS.wav")
    SoundPlayer.Play()
  End Sub

End Module
