''' <summary>Makes folders of a show as the program meets them: a flac and a wav made at run time,
''' an md5 list, an ffp list and an info .txt.</summary>
Friend Module Music
    ''' <summary>
    ''' Builds name under parent with t2.wav, t1.flac encoded from a second wav, name.md5 with the
    ''' file md5 of t1.flac, name.ffp with the audio md5 stored in the flac, and info.txt; returns
    ''' the folder path.
    ''' </summary>
    Public Function MakeShow(parent As String, name As String) As String
        Dim folder As String = Path.Combine(parent, name)
        Directory.CreateDirectory(folder)
        WriteWav(Path.Combine(folder, "t2.wav"), 1)
        WriteWav(Path.Combine(folder, "t1.wav"), 2)
        ' flac runs silently, overwrites and deletes t1.wav, so only t2.wav stays a wav.
        Run("flac", "-s -f --delete-input-file t1.wav", folder)
        Dim flacMd5 As String = Run("metaflac", "--show-md5sum t1.flac", folder).Trim()
        File.WriteAllText(Path.Combine(folder, name & ".md5"), Md5Of(Path.Combine(folder, "t1.flac")) & " *t1.flac" & vbCrLf)
        File.WriteAllText(Path.Combine(folder, name & ".ffp"), "t1.flac:" & flacMd5 & vbCrLf)
        File.WriteAllText(Path.Combine(folder, "info.txt"), "notes of " & name & vbCrLf)
        Return folder
    End Function

    Public Function Md5Of(file As String) As String
        Using md5 = Security.Cryptography.MD5.Create(), stream = IO.File.OpenRead(file)
            ' Lowercase hex, two characters a byte, the same form the md5 lists use.
            Return String.Concat(md5.ComputeHash(stream).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>A short 16-bit mono wav whose samples depend on seed.</summary>
    Private Sub WriteWav(file As String, seed As Integer)
        Dim samples As Integer = 4000
        Using w As New BinaryWriter(IO.File.Create(file))
            ' A 44-byte header: RIFF size 36 plus data bytes, PCM format 1, one channel, 44100 Hz,
            ' 88200 bytes a second (44100 times 2), 2-byte blocks, 16 bits; 4000 samples make an
            ' 8000-byte data chunk.
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + samples * 2)
            w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt ")) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
            w.Write(44100) : w.Write(88200) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(samples * 2)
            For i As Integer = 0 To samples - 1
                ' Samples stay within -10000 to 9999, so CShort can't overflow; for seed 2 and i =
                ' 100, 7400 - 10000 gives -2600.
                w.Write(CShort((i * seed * 37) Mod 20000 - 10000))
            Next
        End Using
    End Sub

    Public Function Run(program As String, arguments As String, folder As String) As String
        Dim info As New ProcessStartInfo(program, arguments) With {.WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            ' Output is read to the end before waiting, so a full pipe can't stall the child;
            ' standard error is not redirected.
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function
End Module
