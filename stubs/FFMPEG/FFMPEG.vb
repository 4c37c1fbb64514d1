' Stand-in for the old FFMPEG.EXE encoder build that shipped beside MediaConverterPro.exe. It does
' the real encoding by handing on to Debian's ffmpeg (on PATH): the arguments pass through, with
' only the old spellings that ffmpeg 5.1 reads differently mapped. ffmpeg writes another name in
' the output's folder, which is renamed to the output name (the last argument) once it has ended,
' so the output appears only when encoding is over, as the old encoder's open file made it seem.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO

Module FFMPEG

    Function Main(ByVal args As String()) As Integer
        Dim output As String = args(args.Length - 1)
        Dim encoding As String = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(output)), "encoding-" & Path.GetFileName(output))
        Dim options As New List(Of String)({"-nostdin", "-y", "-loglevel", "error"})
        For i As Integer = 0 To args.Length - 2
            Dim arg As String = args(i)
            If arg = "-b" Or arg = "-ab" Then
                ' The old encoder read these rates in kbit/s; ffmpeg now reads bit/s.
                options.Add(If(arg = "-b", "-b:v", "-b:a"))
                i += 1
                options.Add(args(i) & "k")
            ElseIf arg = "-qscale" Then
                options.Add("-q:v")
            ElseIf arg = "xvid" Then
                options.Add("libxvid")
            Else
                options.Add(arg)
            End If
        Next
        ' The 3GP muxer's default audio encoder (amr_nb) is not in Debian's build.
        If Path.GetExtension(output).ToLower() = ".3gp" Then options.AddRange({"-acodec", "aac"})
        options.Add(encoding)

        Dim quoted As New List(Of String)
        For Each opt As String In options
            quoted.Add(If(opt.Contains(" ") Or opt = "", """" & opt & """", opt))
        Next
        Dim encoder As New ProcessStartInfo("ffmpeg", String.Join(" ", quoted))
        encoder.UseShellExecute = False
        Dim ffmpeg As Process = Process.Start(encoder)
        ffmpeg.WaitForExit()

        If File.Exists(encoding) Then
            If File.Exists(output) Then File.Delete(output)
            File.Move(encoding, output)
        End If
        Return ffmpeg.ExitCode
    End Function
End Module
