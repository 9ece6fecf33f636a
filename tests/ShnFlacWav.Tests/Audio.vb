''' <summary>
''' Writes the audio files the tests need: plain PCM wavs (RIFF, fmt and data only), flacs made
''' from them through the flac stand-in, and Shorten files, for which no encoder is packaged.
''' </summary>
Public Module Audio

    ''' <summary>A quarter second of 16-bit stereo at 44100 Hz; each seed gives other samples.</summary>
    Public Function tone(ByVal seed As Integer) As Short()
        Dim s(2 * 11025 - 1) As Short
        For i As Integer = 0 To 11024
            s(2 * i) = CShort(8000 * Math.Sin(i * 0.01 * seed))
            s(2 * i + 1) = CShort(6000 * Math.Sin(i * 0.013 * seed + 1))
        Next
        Return s
    End Function

    Public Function wav_bytes(ByVal samples() As Short) As Byte()
        Dim m As New MemoryStream
        Dim w As New BinaryWriter(m)
        w.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
        w.Write(36 + samples.Length * 2)
        w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
        w.Write(16)
        w.Write(CShort(1))
        w.Write(CShort(2))
        w.Write(44100)
        w.Write(44100 * 4)
        w.Write(CShort(4))
        w.Write(CShort(16))
        w.Write(Text.Encoding.ASCII.GetBytes("data"))
        w.Write(samples.Length * 2)
        For Each v As Short In samples
            w.Write(v)
        Next
        Return m.ToArray()
    End Function

    Public Sub write_wav(ByVal fn As String, ByVal seed As Integer)
        File.WriteAllBytes(fn, wav_bytes(tone(seed)))
    End Sub

    ''' <summary>Encodes a wav of the seed with the flac stand-in beside the program.</summary>
    Public Sub write_flac(ByVal fn As String, ByVal seed As Integer)
        Dim wav As String = Path.GetTempFileName() & ".wav"
        write_wav(wav, seed)
        Dim p As Process = Process.Start(New ProcessStartInfo(Path.Combine(main_form().work_folder, "flac.exe"), "-s -f -o """ & fn & """ """ & wav & """") With {.UseShellExecute = False})
        p.WaitForExit()
        File.Delete(wav)
    End Sub

    ''' <summary>The MD5 of a file's bytes, as md5 lists hold it.</summary>
    Public Function md5_of(ByVal fn As String) As String
        Return String.Concat(Security.Cryptography.MD5.Create().ComputeHash(File.ReadAllBytes(fn)).Select(Function(b) b.ToString("x2")))
    End Function

    ''' <summary>The MD5 of the audio of a seed, as ffp and st5 lists hold it.</summary>
    Public Function audio_md5(ByVal seed As Integer) As String
        Dim b() As Byte = wav_bytes(tone(seed))
        Return String.Concat(Security.Cryptography.MD5.Create().ComputeHash(b, 44, b.Length - 44).Select(Function(x) x.ToString("x2")))
    End Function

    ''' <summary>Writes a Shorten file of the seed: a verbatim wav header, then DIFF0 blocks.</summary>
    Public Sub write_shn(ByVal fn As String, ByVal seed As Integer)
        Dim bits As New List(Of Boolean)
        Dim put_uvar = Sub(v As Integer, k As Integer)
                       bits.AddRange(Enumerable.Repeat(False, v >> k))
                       bits.Add(True)
                       For b As Integer = k - 1 To 0 Step -1
                           bits.Add(((v >> b) And 1) = 1)
                       Next
                   End Sub
        Dim put_ulong = Sub(v As Integer)
                        Dim n As Integer = Math.Max(1, CInt(Math.Floor(Math.Log(Math.Max(v, 1), 2))) + 1)
                        put_uvar(n, 2)
                        put_uvar(v, n)
                    End Sub
        Dim samples() As Short = tone(seed)
        Dim header() As Byte = wav_bytes(samples).Take(44).ToArray()
        Dim frames As Integer = samples.Length \ 2
        For Each v As Integer In {5, 2, 256, 0, 0, 0}
            put_ulong(v)
        Next
        put_uvar(9, 2)
        put_uvar(44, 5)
        For Each b As Byte In header
            put_uvar(b, 8)
        Next
        For start As Integer = 0 To frames - 1 Step 256
            Dim n As Integer = Math.Min(256, frames - start)
            If n < 256 Then
                put_uvar(5, 2)
                put_ulong(n)
            End If
            For c As Integer = 0 To 1
                put_uvar(0, 2)
                put_uvar(14, 3)
                For i As Integer = start To start + n - 1
                    Dim v As Integer = samples(2 * i + c)
                    put_uvar(If(v >= 0, 2 * v, 2 * (-v - 1) + 1), 15)
                Next
            Next
        Next
        put_uvar(4, 2)
        Dim bytes As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("ajkg"))
        bytes.Add(2)
        For i As Integer = 0 To bits.Count - 1 Step 8
            Dim b As Integer = 0
            For j As Integer = 0 To 7
                b = b * 2 + If(i + j < bits.Count AndAlso bits(i + j), 1, 0)
            Next
            bytes.Add(CByte(b))
        Next
        File.WriteAllBytes(fn, bytes.ToArray())
    End Sub

    ''' <summary>Overwrites 16 bytes of a file, by default in its last flac frame.</summary>
    Public Sub damage(ByVal fn As String, Optional ByVal at As Integer = -1)
        Dim b() As Byte = File.ReadAllBytes(fn)
        If at < 0 Then at = b.Length - 64
        For i As Integer = at To at + 15
            b(i) = b(i) Xor &HFF
        Next
        File.WriteAllBytes(fn, b)
    End Sub

End Module
