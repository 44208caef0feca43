Option Explicit On

Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

Module PlaySound
    Declare Function sndPlaySound Lib "winmm.dll" Alias "sndPlaySoundA" (ByVal lpszSoundName As IntPtr, ByVal uFlags As Integer) As Integer
    ' ' Constants for "uFlags"...
    Const SND_SYNC = 0
    Const SND_ASYNC = 1
    Const SND_NODEFAULT = 2
    Const SND_LOOP = 8
    Const SND_NOSTOP = 16
    Const SND_MEMORY = 4
    ' The sound goes on playing after sndPlaySound returns, so its bytes stay pinned until the
    ' next sound has replaced it.
    Private hSound As GCHandle

    Sub PlayWav(ByVal rName As String)
        Try
            ' Now, everything is embedded in your *.exe or *.dll.
            ' We'll extract these resources out from it...
            Dim s As Stream
            Dim snd() As Byte
            ' Embedded resources are named with the root namespace as prefix, e.g. "SPACE.wav" is
            ' looked up as "NorbeLia.SPACE.wav". A missing resource throws here and is only logged.
            Dim id As String = "NorbeLia." & rName

            s = Assembly.GetExecutingAssembly.GetManifestResourceStream(id)

            ' Now, put the data into a byte array...

            ReDim snd(s.Length)
            s.Read(snd, 0, snd.Length - 1)
            s.Close()

            ' ...and play it!

            Dim hPlaying As GCHandle = hSound
            hSound = GCHandle.Alloc(snd, GCHandleType.Pinned)
            sndPlaySound(hSound.AddrOfPinnedObject, SND_ASYNC Or SND_MEMORY)
            If hPlaying.IsAllocated Then hPlaying.Free()
        Catch ex As Exception
            WebService.LogError("NorbeLia", ex.ToString, ex.Message.ToString, ex.Source.ToString & " | mPlaySound.PlayWav")
        End Try
    End Sub

End Module
