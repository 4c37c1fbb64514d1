Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Each test builds Form1 through Program.Start and then drives it with Program.Answer, which
''' closes every box with OK, so the asserted lists are the box texts in the order the form showed
''' them.
''' </summary>
Public Class Form1Tests

    ''' <summary>The format labels one handler compares ComboBox1.Text with, in the order it tests them.</summary>
    Private Shared Function Labels(ByVal handlerFile As String, <CallerFilePath> Optional ByVal here As String = "") As List(Of String)
        ' CallerFilePath fills in this file's path at build time; two levels up from its folder is
        ' the folder holding src, so tests/MediaConverterPro.Tests/Form1Tests.vb leads to
        ' src/Form1.Convert.vb, and the source tree must be present when the tests run.
        Dim source As String = File.ReadAllText(Path.Combine(Path.GetDirectoryName(here), "..", "..", "src", handlerFile))
        ' Only labels written as a quoted literal right after the comparison are captured;
        ' duplicates are kept, so the list keeps both the count and the order of the comparisons.
        Return Regex.Matches(source, "ComboBox1\.Text = ""([^""]+)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    <Fact>
    Public Sub StartShowsTheWorkingControlsAndEveryFormat()
        Using form As Form1 = Program.Start()
            For Each shown As Control In {form.ReflectionLabel4, form.TextBox1, form.ButtonX1, form.ComboBox1, form.ButtonX2}
                Assert.True(shown.Visible, shown.Name)
            Next
            Assert.False(form.ProgressBar1.Visible)
            Assert.False(form.LabelX3.Visible)
            Dim compared As List(Of String) = Labels("Form1.Convert.vb")
            ' Adding or removing a format means changing the conversion handler, the completion
            ' handler and the ComboBox items together, since all three lists must match one for
            ' one in the same order.
            Assert.Equal(28, compared.Count)
            Assert.Equal(compared, Labels("Form1.Completion.vb"))
            Assert.Equal(compared, form.ComboBox1.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub BrowsePutsTheChosenFileInTheFileBox()
        ' The space in the random name checks that a path with a space comes through the Open
        ' dialog unchanged.
        Dim clip As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & " clip.avi")
        File.WriteAllText(clip, "")
        Using form As Form1 = Program.Start()
            Assert.Equal({"Open"}, Program.Answer(AddressOf form.ButtonX1.PerformClick, chosen:=clip))
            Assert.Equal(clip, form.TextBox1.Text)
            ' With no chosen file the dialog is cancelled, and the box must keep the path picked
            ' before.
            Assert.Equal({"Open"}, Program.Answer(AddressOf form.ButtonX1.PerformClick))
            Assert.Equal(clip, form.TextBox1.Text)
        End Using
        File.Delete(clip)
    End Sub

    <Fact>
    Public Sub ConvertWantsAFileAndAFormat()
        Using form As Form1 = Program.Start()
            ' No lastText is given, so Answer returns when the click returns; the boxes are still
            ' caught because the watch timer keeps ticking inside each modal box's own message
            ' loop.
            Assert.Equal({Program.Notice, "Please open a video."}, Program.Answer(AddressOf form.ButtonX2.PerformClick))
            ' This path is never created, so the format complaint must come before anything reads
            ' the file.
            form.TextBox1.Text = Path.Combine(Path.GetTempPath(), "My Clip.avi")
            Assert.Equal({Program.Notice, "Please select a format."}, Program.Answer(AddressOf form.ButtonX2.PerformClick))
            Assert.False(form.Timer1.Enabled)
            Assert.True(form.Enabled)
            Assert.True(form.ButtonX2.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' ending is appended to the source name without its extension ("My Clip" &amp; " MOV.mov"
    ''' gives "My Clip MOV.mov"). probed is matched against ffprobe's csv lines: width,height for
    ''' video, or a sample rate for the two audio-checked rows.
    ''' </summary>
    <Theory>
    <InlineData("iPod Video (Apple QuickTime MOV) Medium Quality", " MOV.mov", "320,240")>
    <InlineData("iPhone Video (MPEG-4 MP4) Highest Quality", " MP4.mp4", "640,480")>
    <InlineData("PSP Video (H.264 MP4) Highest Quality", " MP4.mp4", "368,208")>
    <InlineData("Windows Media Video (V.7 WMV) Low Quality", " WMV.wmv", "22050")>
    <InlineData("Cell Phone (H.263 3GP) Low Quality", " 3GP.3gp", "128,96")>
    <InlineData("XVid MPEG-4 Codec (AVI) High Quality", " AVI.avi", "320,240")>
    <InlineData("MPEG Audio Layer 3 (MP3) High Quality", " MP3.mp3", "48000")>
    Public Sub ConvertWritesTheFormatBesideTheSource(ByVal format As String, ByVal ending As String, ByVal probed As String)
        Dim clip As String = Program.MakeClip("My Clip.avi")
        Dim output As String = Path.Combine(Path.GetDirectoryName(clip), "My Clip" & ending)
        Using form As Form1 = Program.Start()
            form.TextBox1.Text = clip
            form.ComboBox1.SelectedItem = format
            Assert.Equal({Program.Notice, "Conversion Complete"}, Program.Answer(AddressOf form.ButtonX2.PerformClick, "Conversion Complete"))
            ' Sorting by length puts the shorter source name first; the exact pair also shows that
            ' no working file such as the encoder's "encoding-" name is left in the folder.
            Assert.Equal({clip, output}, Directory.GetFiles(Path.GetDirectoryName(clip)).OrderBy(Function(f) f.Length))
            Assert.NotEqual(0, New FileInfo(output).Length)
            Assert.Contains(probed, Program.Probe(output))
            Assert.True(form.Enabled)
            Assert.True(form.ButtonX2.Visible)
            Assert.False(form.ProgressBar1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertWaitsUntilAnEarlierOutputIsMoved()
        Dim clip As String = Program.MakeClip("My Clip.avi")
        Dim earlier As String = Path.Combine(Path.GetDirectoryName(clip), "My Clip MOV.mov")
        File.WriteAllText(earlier, "earlier")
        Dim startedBeforeMove As Boolean
        Dim asked As Integer
        Using form As Form1 = Program.Start()
            form.TextBox1.Text = clip
            form.ComboBox1.SelectedItem = "iPod Video (Apple QuickTime MOV) Low Quality"
            ' The same "already exists" box is expected twice: the first OK leaves the file in
            ' place, and only after the second is it moved, so the form has to ask again until the
            ' name is free.
            Dim boxes As List(Of String) = Program.Answer(AddressOf form.ButtonX2.PerformClick, "Conversion Complete",
                Sub(text)
                    If Not text.StartsWith("The file My Clip MOV.mov already exists") Then Return
                    ' At every ask the timer must still be off and the source still at its name,
                    ' which shows nothing has started while the form waits.
                    startedBeforeMove = startedBeforeMove OrElse form.Timer1.Enabled OrElse Not File.Exists(clip)
                    asked += 1
                    If asked = 2 Then File.Move(earlier, clip & ".earlier")
                End Sub)
            Assert.Equal(4, boxes.Count)
            Assert.Equal("The file My Clip MOV.mov already exists in this directory. Please move or delete the file and select OK to continue.", boxes(1))
            Assert.Equal("Conversion Complete", boxes(3))
            Assert.False(startedBeforeMove)
            ' earlier now names the new output; the moved text file sits at clip & ".earlier", so
            ' a nonzero length here comes from the encoder.
            Assert.NotEqual(0, New FileInfo(earlier).Length)
            Assert.True(File.Exists(clip))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertWaitsUntilTheSpaceFreeNameIsMoved()
        Dim clip As String = Program.MakeClip("My Clip.avi")
        ' The space-free form of the source name is taken by a different file, which blocks the
        ' conversion just as an existing output does.
        Dim other As String = Path.Combine(Path.GetDirectoryName(clip), "MyClip.avi")
        File.WriteAllText(other, "another video")
        Using form As Form1 = Program.Start()
            form.TextBox1.Text = clip
            form.ComboBox1.SelectedItem = "XVid MPEG-4 Codec (AVI) Low Quality"
            Dim boxes As List(Of String) = Program.Answer(AddressOf form.ButtonX2.PerformClick, "Conversion Complete",
                Sub(text)
                    If text.StartsWith("The file MyClip.avi") Then File.Move(other, other & ".moved")
                End Sub)
            Assert.Equal({Program.Notice, "The file MyClip.avi already exists in this directory. Please move or delete the file and select OK to continue.", "Conversion Complete"}, boxes)
            ' The blocking file must move untouched, keeping its text.
            Assert.Equal("another video", File.ReadAllText(other & ".moved"))
            Assert.True(File.Exists(clip))
            Assert.Contains("320,240", Program.Probe(Path.Combine(Path.GetDirectoryName(clip), "My Clip AVI.avi")))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertReplacesAnOutputPutBackWhileEncoding()
        Dim clip As String = Program.MakeClip("Clip.avi")
        Dim output As String = Path.Combine(Path.GetDirectoryName(clip), "Clip MP3.mp3")
        Using form As Form1 = Program.Start()
            form.TextBox1.Text = clip
            form.ComboBox1.SelectedItem = "MPEG Audio Layer 3 (MP3) Low Quality"
            Dim boxes As List(Of String) = Program.Answer(
                Sub()
                    form.ButtonX2.PerformClick()
                    ' This runs after PerformClick has returned but while encoding goes on, so the
                    ' form must replace a file that appears at the output name in the meantime.
                    File.WriteAllText(output, "earlier")
                End Sub, "Conversion Complete")
            Assert.Equal({Program.Notice, "Conversion Complete"}, boxes)
            ' Exactly two files show that the planted text file was overwritten and not kept
            ' beside the result.
            Assert.Equal({clip, output}, Directory.GetFiles(Path.GetDirectoryName(clip)).OrderBy(Function(f) f.Length))
            Assert.Contains("22050", Program.Probe(output))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertWarnsWhenTheOutputIsEmpty()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim song As String = Path.Combine(folder, "My Song.mp3")
        File.WriteAllText(song, "no sound in here")
        Using form As Form1 = Program.Start()
            form.TextBox1.Text = song
            form.ComboBox1.SelectedItem = "MPEG Audio Layer 3 (MP3) Low Quality"
            ' The encoder cannot read this source; the empty file stands for what an encoder
            ' lacking the codec leaves behind.
            Dim boxes As List(Of String) = Program.Answer(
                Sub()
                    form.ButtonX2.PerformClick()
                    ' Dispose closes the handle at once, so the form can rename the empty file to
                    ' the output name.
                    File.Create(Path.Combine(folder, "MySongConverting.mp3")).Dispose()
                End Sub, "Conversion Complete")
            Assert.Equal(3, boxes.Count)
            Assert.StartsWith("The video did not convert correctly", boxes(1))
            Assert.Equal("Conversion Complete", boxes(2))
            ' The empty working file becomes the output at zero length, which is what raises the
            ' warning box before the completion box.
            Assert.Equal(0, New FileInfo(Path.Combine(folder, "My Song MP3.mp3")).Length)
            Assert.True(File.Exists(song))
        End Using
    End Sub
End Class
