' Stand-in for Visual Basic's My.Computer.Audio under Mono. There, Play loads the sound on a worker
' thread, and a missing file throws on that thread and ends the whole program; on Windows the caller
' sees the error. This Play loads the sound first, so a missing file throws to the caller, then plays it.
Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property Audio As New Audio

    End Class

    Friend Class Audio

        Public Sub Play(ByVal location As String)
            Dim Sound As New System.Media.SoundPlayer(location)
            Sound.Load()
            Sound.Play()
        End Sub

    End Class

End Namespace
