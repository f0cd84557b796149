''' <summary>
''' Plays one .wav file. Where the file or the machine's sound device is missing, Play quietly does
''' nothing: a sound only accompanies a message and never stops the job.
''' </summary>
Public Class Sound

  Private m_FileName As String = ""

  Public Sub New(ByVal InFileName As String)
    If InFileName Is Nothing Then InFileName = ""
    ' The program names its files with Windows back slashes.
    m_FileName = InFileName.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
  End Sub

  Public Sub Play()
    Try
      If Not System.IO.File.Exists(m_FileName) Then Exit Sub
      ' Off Windows, a machine without /dev/snd has no sound device to play on.
      If System.IO.Path.DirectorySeparatorChar = "/"c AndAlso Not System.IO.Directory.Exists("/dev/snd") Then Exit Sub
      Dim oPlayer As New System.Media.SoundPlayer(m_FileName)
      oPlayer.Play()
    Catch ex As Exception
      ' no sound device: nothing to play on
    End Try
  End Sub

End Class
