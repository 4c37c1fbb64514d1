' Starts a background FFmpeg conversion of the video whose path is in TextBox1, using the format
' and quality named in ComboBox1, and writes the result into the video's own folder. The click
' handler first checks both inputs, then runs exactly one of 28 branches chosen by the combo box
' text. Every branch takes the base name, extension and folder from the path and waits through
' modal prompts until the expected output name and the space-free name are free. It then shows the
' progress controls, disables the form, starts Timer1, renames a spaced file to its space-free
' name, points the current directory at the video's folder and launches FFMPEG.EXE with bare
' relative file names. The handler returns while the encoder is still running, and leaves the form
' disabled, VideoName set and the current directory changed.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every click walks one ElseIf chain. The two empty-input checks come first. After them the
    ''' combo box text is compared for equality against 28 fixed strings, four qualities for each of
    ''' seven targets. The branches differ only in their locals, the suffix used in the
    ''' existing-output check and the encoder arguments; every branch runs the same steps in the
    ''' same order. Because the comparison is on the displayed text, an item in ComboBox1 whose text
    ''' does not match one of these strings exactly starts nothing.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Shown on every click before either input is checked, so a user with no video or no
        ' format still sees this note first and then the prompt below. The output lands in the
        ' video's folder because the encoder is run with that folder as its current directory.
        MsgBox("The converted video will be saved in its original folder.", MsgBoxStyle.Information)
        ' Computed before the empty check; for an empty TextBox1, Path.GetExtension returns an
        ' empty string, so this line does not fail. The first format branch assigns the same value
        ' again before reading it, and no other branch reads this variable.
        Dim extensionone As String = Path.GetExtension(TextBox1.Text)
        ' Each format branch owns a separate numbered group of these locals: folder for the first
        ' branch and folder2 to folder28 for the rest, and likewise extensionone to
        ' extensiontwentyeight. Only one branch runs per click, so the locals that belong to the
        ' other branches stay Nothing.
        Dim folder As String
        Dim extensiontwo As String
        Dim extensionthree As String
        Dim extensionfour As String
        Dim extensionfive As String
        Dim extensionsix As String
        Dim extensionseven As String
        Dim extensioneight As String
        Dim extensionnine As String
        Dim extensionten As String
        Dim extensioneleven As String
        Dim extensiontwelve As String
        Dim extensionthirteen As String
        Dim extensionfourteen As String
        Dim extensionfifteen As String
        Dim extensionsixteen As String
        Dim extensionseventeen As String
        Dim extensioneighteen As String
        Dim extensionnineteen As String
        Dim extensiontwenty As String
        Dim extensiontwentyone As String
        Dim extensiontwentytwo As String
        Dim extensiontwentythree As String
        Dim extensiontwentyfour As String
        Dim extensiontwentyfive As String
        Dim extensiontwentysix As String
        Dim extensiontwentyseven As String
        Dim extensiontwentyeight As String
        ' One folder string per branch after the first. Each holds the same value as that branch's
        ' VideoInputDirectory and is used only for the existence checks in the wait loops.
        Dim folder2 As String
        Dim folder3 As String
        Dim folder4 As String
        Dim folder5 As String
        Dim folder6 As String
        Dim folder7 As String
        Dim folder8 As String
        Dim folder9 As String
        Dim folder10 As String
        Dim folder11 As String
        Dim folder12 As String
        Dim folder13 As String
        Dim folder14 As String
        Dim folder15 As String
        Dim folder16 As String
        Dim folder17 As String
        Dim folder18 As String
        Dim folder19 As String
        Dim folder20 As String
        Dim folder21 As String
        Dim folder22 As String
        Dim folder23 As String
        Dim folder24 As String
        Dim folder25 As String
        Dim folder26 As String
        Dim folder27 As String
        Dim folder28 As String

        ' Each branch takes three name locals and three space-free results, but their numbers do
        ' not follow the branch order. The first branch uses InputFileName1, 10 and 15 with
        ' newfilename1 to newfilename3, and the second uses InputFileName2, 11 and 16 with
        ' newfilename4 to newfilename6. Some names therefore appear in two branches with different
        ' contents: InputFileName10 holds the full file name in the first branch but the base name
        ' in the PSP Medium branch. This causes no clash because a single click runs a single
        ' branch.
        Dim InputFileName1 As String
        Dim newfilename1 As String
        Dim newfilename2 As String
        Dim VideoInputDirectory1 As String
        Dim InputFileName2 As String
        Dim newfilename3 As String
        Dim newfilename4 As String
        Dim VideoInputDirectory2 As String
        Dim InputFileName3 As String
        Dim newfilename5 As String
        Dim newfilename6 As String
        Dim VideoInputDirectory3 As String
        Dim InputFileName4 As String
        Dim newfilename7 As String
        Dim newfilename8 As String
        Dim VideoInputDirectory4 As String

        Dim InputFileName5 As String
        Dim newfilename9 As String
        Dim newfilename10 As String
        Dim VideoInputDirectory5 As String
        Dim InputFileName6 As String
        Dim newfilename11 As String
        Dim newfilename12 As String
        Dim VideoInputDirectory6 As String
        Dim InputFileName7 As String
        Dim newfilename13 As String
        Dim newfilename14 As String
        Dim VideoInputDirectory7 As String
        Dim InputFileName8 As String
        Dim newfilename15 As String
        Dim newfilename16 As String
        Dim VideoInputDirectory8 As String

        Dim InputFileName9 As String
        Dim newfilename17 As String
        Dim newfilename18 As String
        Dim VideoInputDirectory9 As String
        Dim InputFileName10 As String
        Dim newfilename19 As String
        Dim newfilename20 As String
        Dim VideoInputDirectory10 As String
        Dim InputFileName11 As String
        Dim newfilename21 As String
        Dim newfilename22 As String
        Dim VideoInputDirectory11 As String
        Dim InputFileName12 As String
        Dim newfilename23 As String
        Dim newfilename24 As String
        Dim VideoInputDirectory12 As String

        Dim InputFileName13 As String
        Dim newfilename25 As String
        Dim newfilename26 As String
        Dim VideoInputDirectory13 As String
        Dim InputFileName14 As String
        Dim newfilename27 As String
        Dim newfilename28 As String
        Dim VideoInputDirectory14 As String
        Dim InputFileName15 As String
        Dim newfilename29 As String
        Dim newfilename30 As String
        Dim VideoInputDirectory15 As String
        Dim InputFileName16 As String
        Dim newfilename31 As String
        Dim newfilename32 As String
        Dim VideoInputDirectory16 As String

        Dim InputFileName17 As String
        Dim newfilename33 As String
        Dim newfilename34 As String
        Dim VideoInputDirectory17 As String
        Dim InputFileName18 As String
        Dim newfilename35 As String
        Dim newfilename36 As String
        Dim VideoInputDirectory18 As String
        Dim InputFileName19 As String
        Dim newfilename37 As String
        Dim newfilename38 As String
        Dim VideoInputDirectory19 As String
        Dim InputFileName20 As String
        Dim newfilename39 As String
        Dim newfilename40 As String
        Dim VideoInputDirectory20 As String

        Dim InputFileName21 As String
        Dim newfilename41 As String
        Dim newfilename42 As String
        Dim VideoInputDirectory21 As String
        Dim InputFileName22 As String
        Dim newfilename43 As String
        Dim newfilename44 As String
        Dim VideoInputDirectory22 As String
        Dim InputFileName23 As String
        Dim newfilename45 As String
        Dim newfilename46 As String
        Dim VideoInputDirectory23 As String
        Dim InputFileName24 As String
        Dim newfilename47 As String
        Dim newfilename48 As String
        Dim VideoInputDirectory24 As String

        Dim InputFileName25 As String
        Dim newfilename49 As String
        Dim newfilename50 As String
        Dim VideoInputDirectory25 As String
        Dim InputFileName26 As String
        Dim newfilename51 As String
        Dim newfilename52 As String
        Dim VideoInputDirectory26 As String
        Dim InputFileName27 As String
        Dim newfilename53 As String
        Dim newfilename54 As String
        Dim VideoInputDirectory27 As String
        Dim InputFileName28 As String
        Dim newfilename55 As String
        Dim newfilename56 As String
        Dim VideoInputDirectory28 As String

        ' No VideoInputDirectory is declared past 28, one for each branch. The names declared from
        ' here on fill the second and third slots of later branches. For example, InputFileName29
        ' is the third slot of the PSP Medium branch, and newfilename57 is the third result of the
        ' 3GP High branch.
        Dim InputFileName29 As String
        Dim newfilename57 As String
        Dim newfilename58 As String
        Dim InputFileName30 As String
        Dim newfilename59 As String
        Dim newfilename60 As String
        Dim InputFileName31 As String
        Dim newfilename61 As String
        Dim newfilename62 As String
        Dim InputFileName32 As String
        Dim newfilename63 As String
        Dim newfilename64 As String

        Dim InputFileName33 As String
        Dim newfilename65 As String
        Dim newfilename66 As String
        Dim InputFileName34 As String
        Dim newfilename67 As String
        Dim newfilename68 As String
        Dim InputFileName35 As String
        Dim newfilename69 As String
        Dim newfilename70 As String
        Dim InputFileName36 As String
        Dim newfilename71 As String
        Dim newfilename72 As String

        Dim InputFileName37 As String
        Dim newfilename73 As String
        Dim newfilename74 As String
        Dim InputFileName38 As String
        Dim newfilename75 As String
        Dim newfilename76 As String
        Dim InputFileName39 As String
        Dim newfilename77 As String
        Dim newfilename78 As String
        Dim InputFileName40 As String
        Dim newfilename79 As String
        Dim newfilename80 As String

        Dim InputFileName41 As String
        Dim newfilename81 As String
        Dim newfilename82 As String
        Dim InputFileName42 As String
        Dim newfilename83 As String
        Dim newfilename84 As String
        Dim InputFileName43 As String
        Dim InputFileName44 As String

        Dim InputFileName45 As String
        Dim InputFileName46 As String
        Dim InputFileName47 As String
        Dim InputFileName48 As String

        Dim InputFileName49 As String
        Dim InputFileName50 As String
        Dim InputFileName51 As String
        Dim InputFileName52 As String

        Dim InputFileName53 As String
        Dim InputFileName54 As String
        Dim InputFileName55 As String
        Dim InputFileName56 As String

        Dim InputFileName57 As String
        Dim InputFileName58 As String
        Dim InputFileName59 As String
        Dim InputFileName60 As String

        Dim InputFileName61 As String
        Dim InputFileName62 As String
        Dim InputFileName63 As String
        Dim InputFileName64 As String

        ' InputFileName65 is read only by the MP3 Highest branch, where it supplies the base name
        ' for the output file.
        Dim InputFileName65 As String


        ' An empty path stops here with a prompt. The check is an exact comparison with the empty
        ' string, so a path made only of spaces passes on to the format checks. The ElseIf chain
        ' makes sure that at most one message or one branch runs per click.
        If TextBox1.Text = "" Then
            MsgBox("Please open a video.")
        ElseIf ComboBox1.Text = "" Then
            ' An empty format text gets this prompt. Text that is not empty but matches none of
            ' the 28 strings below falls through the chain with no message, no rename and no
            ' process, so the click ends after the opening note.
            MsgBox("Please select a format.")

        ElseIf ComboBox1.Text = "iPod Video (Apple QuickTime MOV) Low Quality" Then

            ' VideoName keeps the base name with its spaces, exactly as the file was chosen. Every
            ' branch sets it the same way.
            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' Worked example for a chosen path of C:\Videos\My Clip.avi. InputFileName1 and
            ' InputFileName15 become My Clip, and newfilename1 and newfilename3 become MyClip.
            ' InputFileName10 becomes My Clip.avi and newfilename2 becomes MyClip.avi. The first
            ' space-free base name forms the encoder's input name. The full space-free name is the
            ' rename target and the name checked in the second wait loop. The third forms the
            ' output name. The two base-name pairs hold identical strings but feed different parts
            ' of the command line.
            InputFileName1 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename1 = InputFileName1.Replace(" ", "")
            InputFileName10 = Path.GetFileName(TextBox1.Text)
            newfilename2 = InputFileName10.Replace(" ", "")
            InputFileName15 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename3 = InputFileName15.Replace(" ", "")
            ' Gives .avi in the example, leading dot included. That is why it is joined straight
            ' onto the base name, both when finding the folder and when naming the encoder input.
            extensionone = Path.GetExtension(TextBox1.Text)
            folder = TextBox1.Text
            ' Removing name plus extension from the full path leaves the folder with its trailing
            ' backslash: C:\Videos\My Clip.avi minus My Clip.avi gives C:\Videos\. The trailing
            ' separator lets the wait loops join the folder and a file name by plain
            ' concatenation. The next line computes the same string into folder, which is used for
            ' the existence checks, while VideoInputDirectory1 becomes the current directory.
            VideoInputDirectory1 = folder.Replace(InputFileName1 & extensionone, "")
            folder = TextBox1.Text.Replace(InputFileName1 & extensionone, "")

            ' Checks for a file named after the original base name, spaces kept, plus a space and
            ' MOV.mov, for example C:\Videos\My Clip MOV.mov. The encoder itself is told to write
            ' MyClipConverting.mov. The message box offers only OK and blocks the UI thread, and
            ' the condition is checked again after each dismissal. The handler therefore stays
            ' here until the user moves or deletes that file. Nothing has been renamed or started
            ' yet at this point.
            Do While My.Computer.FileSystem.FileExists(folder & InputFileName1 & " MOV.mov")
                MsgBox("The file " & InputFileName1 & " MOV.mov already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            ' A name with spaces is renamed to its space-free name below, so that name has to be
            ' free too; the same wait applies to it.
            Do While InputFileName1.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder & newfilename2)
                MsgBox("The file " & newfilename2 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            ' These steps run only after the wait loops, so the progress display appears once any
            ' existing output or space-free name has been cleared. Timer1 starts before the rename
            ' and before the encoder is launched.
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ' Hiding ButtonX2 removes the control that raised this event, so its Click cannot fire
            ' again while it stays hidden.
            ButtonX2.Visible = False

            ' Disabling the form disables every control on it, so no input can be changed while
            ' the conversion runs. This handler never sets Enabled back to True, so the form stays
            ' disabled after the handler returns.
            Me.Enabled = False

            ' When the base name has no space, the space-free names equal the originals. The file
            ' is then left untouched and the encoder reads it under its own name.
            If InputFileName1.Contains(" ") Then 'if the inputfile contains a space
                ' RenameFile takes a new name rather than a path, so the file stays in its own
                ' folder under the space-free name. That name matches newfilename1 & extensionone,
                ' which is what the encoder is told to read. After the rename, TextBox1.Text still
                ' holds the original path with spaces. The second wait loop above has made sure no
                ' file holds the space-free name.
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename2) 'rename the textbox.text to the new filename created earlier
            End If

            ' Sets the process-wide current directory, C:\Videos\ in the example. The encoder's
            ' arguments carry bare file names, and WorkingDirectory is left unset on the
            ' ProcessStartInfo, so the encoder starts in this directory. Both the input it reads
            ' and the output it writes therefore resolve inside the video's folder. The setting is
            ' not restored afterwards, so later relative paths in this process resolve against
            ' that folder too.
            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory1

            ' AppDirect and the executable name are joined by plain concatenation, so AppDirect
            ' has to end with a directory separator for the path to reach FFMPEG.EXE inside it.
            Dim conversionone As String = AppDirect & "FFMPEG.EXE"
            ' For the example this produces: -i "MyClip.avi" -s 176x144 -r 20 -b 500 -ar 22050 -ab
            ' 64 -ac 1 MyClipConverting.mov. The input name is quoted and the output name is not,
            ' which works because the spaces were stripped from it. The encoder picks the output
            ' container from the .mov extension. It scales to 176x144, writes 20 frames per
            ' second, resamples audio to 22050 Hz and mixes it down to one channel. No -qscale is
            ' given here, unlike the three higher MOV qualities.
            Dim conversionoptionsone As String = "-i """ & newfilename1 & extensionone & """ -s 176x144 -r 20 -b 500 -ar 22050 -ab 64 -ac 1 " & newfilename3 & "Converting.mov"

            ' Two settings keep the encoder's console out of sight: CreateNoWindow asks for no
            ' console window, and the Hidden window style hides any window that does appear. Each
            ' branch has its own numbered ProcessStartInfo, local to that branch.
            Dim VideoProcess100 As New ProcessStartInfo(conversionone, conversionoptionsone)
            VideoProcess100.CreateNoWindow = True
            VideoProcess100.WindowStyle = ProcessWindowStyle.Hidden
            ' Process.Start returns as soon as the encoder is launched. The handler ends while the
            ' conversion is still running. The returned process object is disposed at once, which
            ' releases its handle and leaves the encoder running. If FFMPEG.EXE cannot be started,
            ' Process.Start throws after the form has already been disabled.
            Process.Start(VideoProcess100).Dispose()

        ElseIf ComboBox1.Text = "iPod Video (Apple QuickTime MOV) Medium Quality" Then

            ' The MOV Medium branch repeats the Low steps with its own locals. InputFileName2 and
            ' newfilename4 give the encoder's input base name. InputFileName11 and newfilename5
            ' give the full file name used by the second wait loop and the rename. InputFileName16
            ' and newfilename6 give the output base name. As in every branch, VideoName is set
            ' first, before any prompt.
            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            InputFileName2 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename4 = InputFileName2.Replace(" ", "")
            InputFileName11 = Path.GetFileName(TextBox1.Text)
            newfilename5 = InputFileName11.Replace(" ", "")
            InputFileName16 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename6 = InputFileName16.Replace(" ", "")
            extensiontwo = Path.GetExtension(TextBox1.Text)
            folder2 = TextBox1.Text
            VideoInputDirectory2 = folder2.Replace(InputFileName2 & extensiontwo, "")
            folder2 = TextBox1.Text.Replace(InputFileName2 & extensiontwo, "")

            ' Same existing-output wait as the Low branch. All four MOV qualities check for the
            ' original base name followed by MOV.mov, so Low and Medium conversions of the same
            ' video wait on the same file even though their settings differ.
            Do While My.Computer.FileSystem.FileExists(folder2 & InputFileName2 & " MOV.mov")
                MsgBox("The file " & InputFileName2 & " MOV.mov already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            ' Runs only when the base name contains a space. It then waits until no file in the
            ' video's folder already carries the space-free full name, for example MyClip.avi,
            ' because the rename below is about to take that name. AndAlso skips the disk check
            ' entirely for names without spaces.
            Do While InputFileName2.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder2 & newfilename5)
                MsgBox("The file " & newfilename5 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName2.Contains(" ") Then 'if the inputfile contains a space
                ' Renames the file inside its own folder to newfilename5. The wait loop above has
                ' already cleared that name, and by this point the form is disabled and Timer1 is
                ' running.
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename5) 'rename the textbox.text to the new filename created earlier
            End If

            ' Same folder string as folder2, trailing separator included, so the bare names in the
            ' arguments below resolve there.
            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory2

            Dim conversiontwo As String = AppDirect & "FFMPEG.EXE"
            ' Medium differs from Low in two options: a 320x240 frame instead of 176x144, and
            ' -qscale 15, which fixes the video quantizer. The 20 frames per second and the mono
            ' audio at 22050 Hz stay as in Low. Across the four MOV qualities the quantizer goes
            ' none, 15, 7, 1. A lower value means finer quantization and larger, higher-quality
            ' output.
            Dim conversionoptionstwo As String = "-i """ & newfilename4 & extensiontwo & """ -s 320x240 -qscale 15 -r 20 -b 500 -ar 22050 -ab 64 -ac 1 " & newfilename6 & "Converting.mov"

            Dim VideoProcess101 As New ProcessStartInfo(conversiontwo, conversionoptionstwo)
            VideoProcess101.CreateNoWindow = True
            VideoProcess101.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess101).Dispose()

        ElseIf ComboBox1.Text = "iPod Video (Apple QuickTime MOV) High Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' MOV High locals: InputFileName3 and newfilename7 give the input base name,
            ' InputFileName12 and newfilename8 the full name for the second wait and the rename,
            ' and InputFileName17 and newfilename9 the output base name.
            InputFileName3 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename7 = InputFileName3.Replace(" ", "")
            InputFileName12 = Path.GetFileName(TextBox1.Text)
            newfilename8 = InputFileName12.Replace(" ", "")
            InputFileName17 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename9 = InputFileName17.Replace(" ", "")
            extensionthree = Path.GetExtension(TextBox1.Text)
            folder3 = TextBox1.Text
            VideoInputDirectory3 = folder3.Replace(InputFileName3 & extensionthree, "")
            folder3 = TextBox1.Text.Replace(InputFileName3 & extensionthree, "")

            ' Checks the same My Clip MOV.mov name as the other MOV qualities.
            Do While My.Computer.FileSystem.FileExists(folder3 & InputFileName3 & " MOV.mov")
                MsgBox("The file " & InputFileName3 & " MOV.mov already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName3.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder3 & newfilename8)
                MsgBox("The file " & newfilename8 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName3.Contains(" ") Then 'if the inputfile contains a space
                ' newfilename8 is the full space-free name, MyClip.avi in the example, matching
                ' newfilename7 plus extensionthree as read by the encoder.
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename8) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory3

            Dim conversionthree As String = AppDirect & "FFMPEG.EXE"
            ' High raises the frame rate to 24, switches the audio to two channels and tightens
            ' the quantizer to 7. The frame size stays 320x240 and the audio bitrate stays 64.
            ' Example: -i "MyClip.avi" -s 320x240 -qscale 7 -r 24 -b 500 -ar 22050 -ab 64 -ac 2
            ' MyClipConverting.mov.
            Dim conversionoptionsthree As String = "-i """ & newfilename7 & extensionthree & """ -s 320x240 -qscale 7 -r 24 -b 500 -ar 22050 -ab 64 -ac 2 " & newfilename9 & "Converting.mov"

            Dim VideoProcess102 As New ProcessStartInfo(conversionthree, conversionoptionsthree)
            VideoProcess102.CreateNoWindow = True
            VideoProcess102.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess102).Dispose()

        ElseIf ComboBox1.Text = "iPod Video (Apple QuickTime MOV) Highest Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' MOV Highest locals: InputFileName4 and newfilename10 give the input base name,
            ' InputFileName13 and newfilename11 the full name, and InputFileName18 and
            ' newfilename12 the output base name.
            InputFileName4 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename10 = InputFileName4.Replace(" ", "")
            InputFileName13 = Path.GetFileName(TextBox1.Text)
            newfilename11 = InputFileName13.Replace(" ", "")
            InputFileName18 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename12 = InputFileName18.Replace(" ", "")
            extensionfour = Path.GetExtension(TextBox1.Text)
            folder4 = TextBox1.Text
            VideoInputDirectory4 = folder4.Replace(InputFileName4 & extensionfour, "")
            folder4 = TextBox1.Text.Replace(InputFileName4 & extensionfour, "")

            Do While My.Computer.FileSystem.FileExists(folder4 & InputFileName4 & " MOV.mov")
                MsgBox("The file " & InputFileName4 & " MOV.mov already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName4.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder4 & newfilename11)
                MsgBox("The file " & newfilename11 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName4.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename11) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory4

            Dim conversionfour As String = AppDirect & "FFMPEG.EXE"
            ' Highest keeps every High setting except the quantizer, which drops to 1, the finest
            ' step used anywhere in this handler.
            Dim conversionoptionsfour As String = "-i """ & newfilename10 & extensionfour & """ -s 320x240 -qscale 1 -r 24 -b 500 -ar 22050 -ab 64 -ac 2 " & newfilename12 & "Converting.mov"

            Dim VideoProcess103 As New ProcessStartInfo(conversionfour, conversionoptionsfour)
            VideoProcess103.CreateNoWindow = True
            VideoProcess103.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess103).Dispose()

        ElseIf ComboBox1.Text = "iPhone Video (MPEG-4 MP4) Low Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' The iPhone branches check for and produce MP4 names: the wait loop looks for the
            ' base name plus MP4.mp4, and the encoder writes the space-free base name plus
            ' Converting.mp4. Locals here: InputFileName5 and newfilename13 give the input name,
            ' InputFileName14 and newfilename14 the full name, and InputFileName19 and
            ' newfilename15 the output name.
            InputFileName5 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename13 = InputFileName5.Replace(" ", "")
            InputFileName14 = Path.GetFileName(TextBox1.Text)
            newfilename14 = InputFileName14.Replace(" ", "")
            InputFileName19 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename15 = InputFileName19.Replace(" ", "")
            extensionfive = Path.GetExtension(TextBox1.Text)
            folder5 = TextBox1.Text
            VideoInputDirectory5 = folder5.Replace(InputFileName5 & extensionfive, "")
            folder5 = TextBox1.Text.Replace(InputFileName5 & extensionfive, "")

            ' For C:\Videos\My Clip.avi this loop waits on C:\Videos\My Clip MP4.mp4. The PSP
            ' branches use the same suffix, so PSP and iPhone conversions of one video wait on the
            ' same existing file.
            Do While My.Computer.FileSystem.FileExists(folder5 & InputFileName5 & " MP4.mp4")
                MsgBox("The file " & InputFileName5 & " MP4.mp4 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName5.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder5 & newfilename14)
                MsgBox("The file " & newfilename14 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName5.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename14) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory5

            Dim conversionfive As String = AppDirect & "FFMPEG.EXE"
            ' Unlike the MOV branches, this one names the video codec with -vcodec mpeg4. The
            ' frame is 480x320 at 29 frames per second, with 44100 Hz stereo audio at -ab 96.
            ' Example: -i "MyClip.avi" -vcodec mpeg4 -s 480x320 -r 29 -b 900 -ar 44100 -ab 96 -ac
            ' 2 MyClipConverting.mp4.
            Dim conversionoptionsfive As String = "-i """ & newfilename13 & extensionfive & """ -vcodec mpeg4 -s 480x320 -r 29 -b 900 -ar 44100 -ab 96 -ac 2 " & newfilename15 & "Converting.mp4"

            Dim VideoProcess104 As New ProcessStartInfo(conversionfive, conversionoptionsfive)
            VideoProcess104.CreateNoWindow = True
            VideoProcess104.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess104).Dispose()

        ElseIf ComboBox1.Text = "iPhone Video (MPEG-4 MP4) Medium Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' iPhone Medium locals: InputFileName6 and newfilename16 give the input base name,
            ' InputFileName20 and newfilename17 the full name, and InputFileName21 and
            ' newfilename18 the output base name.
            InputFileName6 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename16 = InputFileName6.Replace(" ", "")
            InputFileName20 = Path.GetFileName(TextBox1.Text)
            newfilename17 = InputFileName20.Replace(" ", "")
            InputFileName21 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename18 = InputFileName21.Replace(" ", "")
            extensionsix = Path.GetExtension(TextBox1.Text)
            folder6 = TextBox1.Text
            VideoInputDirectory6 = folder6.Replace(InputFileName6 & extensionsix, "")
            folder6 = TextBox1.Text.Replace(InputFileName6 & extensionsix, "")

            Do While My.Computer.FileSystem.FileExists(folder6 & InputFileName6 & " MP4.mp4")
                MsgBox("The file " & InputFileName6 & " MP4.mp4 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName6.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder6 & newfilename17)
                MsgBox("The file " & newfilename17 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName6.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename17) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory6

            Dim conversionsix As String = AppDirect & "FFMPEG.EXE"
            ' Medium adds -qscale 15 and otherwise matches Low, including the 480x320 frame and
            ' the audio bitrate of 96.
            Dim conversionoptionssix As String = "-i """ & newfilename16 & extensionsix & """ -vcodec mpeg4 -qscale 15 -s 480x320 -r 29 -b 900 -ar 44100 -ab 96 -ac 2 " & newfilename18 & "Converting.mp4"

            Dim VideoProcess105 As New ProcessStartInfo(conversionsix, conversionoptionssix)
            VideoProcess105.CreateNoWindow = True
            VideoProcess105.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess105).Dispose()

        ElseIf ComboBox1.Text = "iPhone Video (MPEG-4 MP4) High Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' iPhone High locals: InputFileName7 and newfilename19 give the input base name,
            ' InputFileName22 and newfilename20 the full name, and InputFileName23 and
            ' newfilename21 the output base name.
            InputFileName7 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename19 = InputFileName7.Replace(" ", "")
            InputFileName22 = Path.GetFileName(TextBox1.Text)
            newfilename20 = InputFileName22.Replace(" ", "")
            InputFileName23 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename21 = InputFileName23.Replace(" ", "")
            extensionseven = Path.GetExtension(TextBox1.Text)
            folder7 = TextBox1.Text
            VideoInputDirectory7 = folder7.Replace(InputFileName7 & extensionseven, "")
            folder7 = TextBox1.Text.Replace(InputFileName7 & extensionseven, "")

            Do While My.Computer.FileSystem.FileExists(folder7 & InputFileName7 & " MP4.mp4")
                MsgBox("The file " & InputFileName7 & " MP4.mp4 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName7.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder7 & newfilename20)
                MsgBox("The file " & newfilename20 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName7.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename20) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory7

            Dim conversionseven As String = AppDirect & "FFMPEG.EXE"
            ' High tightens the quantizer to 7 and raises the audio bitrate from 96 to 128. Frame
            ' size and frame rate stay the same.
            Dim conversionoptionsseven As String = "-i """ & newfilename19 & extensionseven & """ -vcodec mpeg4 -qscale 7 -s 480x320 -r 29 -b 900 -ar 44100 -ab 128 -ac 2 " & newfilename21 & "Converting.mp4"

            Dim VideoProcess106 As New ProcessStartInfo(conversionseven, conversionoptionsseven)
            VideoProcess106.CreateNoWindow = True
            VideoProcess106.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess106).Dispose()

        ElseIf ComboBox1.Text = "iPhone Video (MPEG-4 MP4) Highest Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' iPhone Highest locals: InputFileName8 and newfilename22 give the input base name,
            ' InputFileName24 and newfilename23 the full name, and InputFileName25 and
            ' newfilename24 the output base name.
            InputFileName8 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename22 = InputFileName8.Replace(" ", "")
            InputFileName24 = Path.GetFileName(TextBox1.Text)
            newfilename23 = InputFileName24.Replace(" ", "")
            InputFileName25 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename24 = InputFileName25.Replace(" ", "")
            extensioneight = Path.GetExtension(TextBox1.Text)
            folder8 = TextBox1.Text
            VideoInputDirectory8 = folder8.Replace(InputFileName8 & extensioneight, "")
            folder8 = TextBox1.Text.Replace(InputFileName8 & extensioneight, "")

            Do While My.Computer.FileSystem.FileExists(folder8 & InputFileName8 & " MP4.mp4")
                MsgBox("The file " & InputFileName8 & " MP4.mp4 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName8.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder8 & newfilename23)
                MsgBox("The file " & newfilename23 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName8.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename23) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory8

            Dim conversioneight As String = AppDirect & "FFMPEG.EXE"
            ' Highest is the only iPhone setting that changes frame size and video bitrate. It
            ' uses 640x480 at -b 1500 with quantizer 1, against 480x320 and 900 in the other
            ' three.
            Dim conversionoptionseight As String = "-i """ & newfilename22 & extensioneight & """ -vcodec mpeg4 -qscale 1 -s 640x480 -r 29 -b 1500 -ar 44100 -ab 128 -ac 2 " & newfilename24 & "Converting.mp4"

            Dim VideoProcess107 As New ProcessStartInfo(conversioneight, conversionoptionseight)
            VideoProcess107.CreateNoWindow = True
            VideoProcess107.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess107).Dispose()

        ElseIf ComboBox1.Text = "PSP Video (H.264 MP4) Low Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' PSP Low locals: InputFileName9 and newfilename25 give the input base name,
            ' InputFileName26 and newfilename26 the full name, and InputFileName27 and
            ' newfilename27 the output base name.
            InputFileName9 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename25 = InputFileName9.Replace(" ", "")
            InputFileName26 = Path.GetFileName(TextBox1.Text)
            newfilename26 = InputFileName26.Replace(" ", "")
            InputFileName27 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename27 = InputFileName27.Replace(" ", "")
            extensionnine = Path.GetExtension(TextBox1.Text)
            folder9 = TextBox1.Text
            VideoInputDirectory9 = folder9.Replace(InputFileName9 & extensionnine, "")
            folder9 = TextBox1.Text.Replace(InputFileName9 & extensionnine, "")

            ' Same MP4.mp4 suffix as the iPhone branches, so the check and its message read the
            ' same.
            Do While My.Computer.FileSystem.FileExists(folder9 & InputFileName9 & " MP4.mp4")
                MsgBox("The file " & InputFileName9 & " MP4.mp4 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName9.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder9 & newfilename26)
                MsgBox("The file " & newfilename26 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName9.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename26) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory9

            Dim conversionnine As String = AppDirect & "FFMPEG.EXE"
            ' -f psp forces the encoder's PSP variant of the MP4 container instead of leaving the
            ' format to the .mp4 extension. Low uses the smallest PSP settings: a 176x96 frame at
            ' 14 frames per second, with audio resampled to 24000 Hz in mono. Example: -i
            ' "MyClip.avi" -f psp -s 176x96 -r 14 -b 768 -ar 24000 -ab 64 -ac 1
            ' MyClipConverting.mp4.
            Dim conversionoptionsnine As String = "-i """ & newfilename25 & extensionnine & """ -f psp -s 176x96 -r 14 -b 768 -ar 24000 -ab 64 -ac 1 " & newfilename27 & "Converting.mp4"

            Dim VideoProcess108 As New ProcessStartInfo(conversionnine, conversionoptionsnine)
            VideoProcess108.CreateNoWindow = True
            VideoProcess108.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess108).Dispose()

        ElseIf ComboBox1.Text = "PSP Video (H.264 MP4) Medium Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' InputFileName10 holds the base name here, while in the MOV Low branch it holds the
            ' full file name. Each click assigns it in only one branch. Locals: InputFileName10
            ' and newfilename28 give the input name, InputFileName28 and newfilename29 the full
            ' name, and InputFileName29 and newfilename30 the output name.
            InputFileName10 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename28 = InputFileName10.Replace(" ", "")
            InputFileName28 = Path.GetFileName(TextBox1.Text)
            newfilename29 = InputFileName28.Replace(" ", "")
            InputFileName29 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename30 = InputFileName29.Replace(" ", "")
            extensionten = Path.GetExtension(TextBox1.Text)
            folder10 = TextBox1.Text
            VideoInputDirectory10 = folder10.Replace(InputFileName10 & extensionten, "")
            folder10 = TextBox1.Text.Replace(InputFileName10 & extensionten, "")

            Do While My.Computer.FileSystem.FileExists(folder10 & InputFileName10 & " MP4.mp4")
                MsgBox("The file " & InputFileName10 & " MP4.mp4 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName10.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder10 & newfilename29)
                MsgBox("The file " & newfilename29 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName10.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename29) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory10

            Dim conversionten As String = AppDirect & "FFMPEG.EXE"
            ' Medium moves to 320x240 at 29 frames per second with quantizer 15, still in mono at
            ' 24000 Hz.
            Dim conversionoptionsten As String = "-i """ & newfilename28 & extensionten & """ -f psp -s 320x240 -qscale 15 -r 29 -b 768 -ar 24000 -ab 64 -ac 1 " & newfilename30 & "Converting.mp4"

            Dim VideoProcess109 As New ProcessStartInfo(conversionten, conversionoptionsten)
            VideoProcess109.CreateNoWindow = True
            VideoProcess109.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess109).Dispose()

        ElseIf ComboBox1.Text = "PSP Video (H.264 MP4) High Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' PSP High locals: InputFileName11, which holds the full name in the MOV Medium
            ' branch, here holds the base name with newfilename31. InputFileName30 and
            ' newfilename32 give the full name, and InputFileName31 and newfilename33 the output
            ' name.
            InputFileName11 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename31 = InputFileName11.Replace(" ", "")
            InputFileName30 = Path.GetFileName(TextBox1.Text)
            newfilename32 = InputFileName30.Replace(" ", "")
            InputFileName31 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename33 = InputFileName31.Replace(" ", "")
            extensioneleven = Path.GetExtension(TextBox1.Text)
            folder11 = TextBox1.Text
            VideoInputDirectory11 = folder11.Replace(InputFileName11 & extensioneleven, "")
            folder11 = TextBox1.Text.Replace(InputFileName11 & extensioneleven, "")

            Do While My.Computer.FileSystem.FileExists(folder11 & InputFileName11 & " MP4.mp4")
                MsgBox("The file " & InputFileName11 & " MP4.mp4 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName11.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder11 & newfilename32)
                MsgBox("The file " & newfilename32 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName11.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename32) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory11

            Dim conversioneleven As String = AppDirect & "FFMPEG.EXE"
            ' High keeps 320x240 at 29 frames per second, tightens the quantizer to 7 and switches
            ' the audio to stereo.
            Dim conversionoptionseleven As String = "-i """ & newfilename31 & extensioneleven & """ -f psp -s 320x240 -qscale 7 -r 29 -b 768 -ar 24000 -ab 64 -ac 2 " & newfilename33 & "Converting.mp4"

            Dim VideoProcess110 As New ProcessStartInfo(conversioneleven, conversionoptionseleven)
            VideoProcess110.CreateNoWindow = True
            VideoProcess110.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess110).Dispose()

        ElseIf ComboBox1.Text = "PSP Video (H.264 MP4) Highest Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' PSP Highest locals: InputFileName12 and newfilename34 give the input base name,
            ' InputFileName32 and newfilename35 the full name, and InputFileName33 and
            ' newfilename36 the output base name.
            InputFileName12 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename34 = InputFileName12.Replace(" ", "")
            InputFileName32 = Path.GetFileName(TextBox1.Text)
            newfilename35 = InputFileName32.Replace(" ", "")
            InputFileName33 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename36 = InputFileName33.Replace(" ", "")
            extensiontwelve = Path.GetExtension(TextBox1.Text)
            folder12 = TextBox1.Text
            VideoInputDirectory12 = folder12.Replace(InputFileName12 & extensiontwelve, "")
            folder12 = TextBox1.Text.Replace(InputFileName12 & extensiontwelve, "")

            Do While My.Computer.FileSystem.FileExists(folder12 & InputFileName12 & " MP4.mp4")
                MsgBox("The file " & InputFileName12 & " MP4.mp4 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName12.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder12 & newfilename35)
                MsgBox("The file " & newfilename35 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName12.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename35) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory12

            Dim conversiontwelve As String = AppDirect & "FFMPEG.EXE"
            ' Highest uses a 368x208 frame, wider than the other PSP sizes, with quantizer 1. The
            ' bitrate of 768 and the 24000 Hz stereo audio match High.
            Dim conversionoptionstwelve As String = "-i """ & newfilename34 & extensiontwelve & """ -f psp -s 368x208 -qscale 1 -r 29 -b 768 -ar 24000 -ab 64 -ac 2 " & newfilename36 & "Converting.mp4"

            Dim VideoProcess111 As New ProcessStartInfo(conversiontwelve, conversionoptionstwelve)
            VideoProcess111.CreateNoWindow = True
            VideoProcess111.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess111).Dispose()

        ElseIf ComboBox1.Text = "Windows Media Video (V.7 WMV) Low Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' WMV Low locals: InputFileName13 and newfilename37 give the input base name,
            ' InputFileName34 and newfilename38 the full name, and InputFileName35 and
            ' newfilename39 the output base name.
            InputFileName13 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename37 = InputFileName13.Replace(" ", "")
            InputFileName34 = Path.GetFileName(TextBox1.Text)
            newfilename38 = InputFileName34.Replace(" ", "")
            InputFileName35 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename39 = InputFileName35.Replace(" ", "")
            extensionthirteen = Path.GetExtension(TextBox1.Text)
            folder13 = TextBox1.Text
            VideoInputDirectory13 = folder13.Replace(InputFileName13 & extensionthirteen, "")
            folder13 = TextBox1.Text.Replace(InputFileName13 & extensionthirteen, "")

            ' Waits on the base name plus WMV.wmv, for example C:\Videos\My Clip WMV.wmv, while
            ' the encoder is told to write MyClipConverting.wmv.
            Do While My.Computer.FileSystem.FileExists(folder13 & InputFileName13 & " WMV.wmv")
                MsgBox("The file " & InputFileName13 & " WMV.wmv already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName13.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder13 & newfilename38)
                MsgBox("The file " & newfilename38 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName13.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename38) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory13

            Dim conversionthirteen As String = AppDirect & "FFMPEG.EXE"
            ' Neither -vcodec nor -f is given, so the container and codec come from the encoder's
            ' defaults for the .wmv extension. Unlike the MOV, iPhone, PSP and 3GP branches, no -r
            ' is passed. Low uses -b 50 with 22050 Hz mono audio at -ab 56. Example: -i
            ' "MyClip.avi" -s 320x240 -b 50 -ar 22050 -ab 56 -ac 1 MyClipConverting.wmv.
            Dim conversionoptionsthirteen As String = "-i """ & newfilename37 & extensionthirteen & """ -s 320x240 -b 50 -ar 22050 -ab 56 -ac 1 " & newfilename39 & "Converting.wmv"

            Dim VideoProcess112 As New ProcessStartInfo(conversionthirteen, conversionoptionsthirteen)
            VideoProcess112.CreateNoWindow = True
            VideoProcess112.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess112).Dispose()

        ElseIf ComboBox1.Text = "Windows Media Video (V.7 WMV) Medium Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' WMV Medium locals: InputFileName14 and newfilename40 give the input base name,
            ' InputFileName36 and newfilename41 the full name, and InputFileName37 and
            ' newfilename42 the output base name.
            InputFileName14 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename40 = InputFileName14.Replace(" ", "")
            InputFileName36 = Path.GetFileName(TextBox1.Text)
            newfilename41 = InputFileName36.Replace(" ", "")
            InputFileName37 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename42 = InputFileName37.Replace(" ", "")
            extensionfourteen = Path.GetExtension(TextBox1.Text)
            folder14 = TextBox1.Text
            VideoInputDirectory14 = folder14.Replace(InputFileName14 & extensionfourteen, "")
            folder14 = TextBox1.Text.Replace(InputFileName14 & extensionfourteen, "")

            Do While My.Computer.FileSystem.FileExists(folder14 & InputFileName14 & " WMV.wmv")
                MsgBox("The file " & InputFileName14 & " WMV.wmv already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName14.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder14 & newfilename41)
                MsgBox("The file " & newfilename41 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName14.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename41) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory14

            Dim conversionfourteen As String = AppDirect & "FFMPEG.EXE"
            ' Medium adds quantizer 15 and moves the audio to stereo at -ab 64. The video bitrate
            ' stays at 50 in all four WMV qualities.
            Dim conversionoptionsfourteen As String = "-i """ & newfilename40 & extensionfourteen & """ -s 320x240 -qscale 15 -b 50 -ar 22050 -ab 64 -ac 2 " & newfilename42 & "Converting.wmv"

            Dim VideoProcess113 As New ProcessStartInfo(conversionfourteen, conversionoptionsfourteen)
            VideoProcess113.CreateNoWindow = True
            VideoProcess113.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess113).Dispose()

        ElseIf ComboBox1.Text = "Windows Media Video (V.7 WMV) High Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' WMV High locals: InputFileName15 and newfilename43 give the input base name,
            ' InputFileName38 and newfilename44 the full name, and InputFileName39 and
            ' newfilename45 the output base name.
            InputFileName15 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename43 = InputFileName15.Replace(" ", "")
            InputFileName38 = Path.GetFileName(TextBox1.Text)
            newfilename44 = InputFileName38.Replace(" ", "")
            InputFileName39 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename45 = InputFileName39.Replace(" ", "")
            extensionfifteen = Path.GetExtension(TextBox1.Text)
            folder15 = TextBox1.Text
            VideoInputDirectory15 = folder15.Replace(InputFileName15 & extensionfifteen, "")
            folder15 = TextBox1.Text.Replace(InputFileName15 & extensionfifteen, "")

            Do While My.Computer.FileSystem.FileExists(folder15 & InputFileName15 & " WMV.wmv")
                MsgBox("The file " & InputFileName15 & " WMV.wmv already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName15.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder15 & newfilename44)
                MsgBox("The file " & newfilename44 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName15.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename44) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory15

            Dim conversionfifteen As String = AppDirect & "FFMPEG.EXE"
            ' High differs from Medium only in the quantizer, 7 instead of 15.
            Dim conversionoptionsfifteen As String = "-i """ & newfilename43 & extensionfifteen & """ -s 320x240 -qscale 7 -b 50 -ar 22050 -ab 64 -ac 2 " & newfilename45 & "Converting.wmv"

            Dim VideoProcess114 As New ProcessStartInfo(conversionfifteen, conversionoptionsfifteen)
            VideoProcess114.CreateNoWindow = True
            VideoProcess114.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess114).Dispose()

        ElseIf ComboBox1.Text = "Windows Media Video (V.7 WMV) Highest Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' WMV Highest locals: InputFileName16 and newfilename46 give the input base name,
            ' InputFileName40 and newfilename47 the full name, and InputFileName41 and
            ' newfilename48 the output base name.
            InputFileName16 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename46 = InputFileName16.Replace(" ", "")
            InputFileName40 = Path.GetFileName(TextBox1.Text)
            newfilename47 = InputFileName40.Replace(" ", "")
            InputFileName41 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename48 = InputFileName41.Replace(" ", "")
            extensionsixteen = Path.GetExtension(TextBox1.Text)
            folder16 = TextBox1.Text
            VideoInputDirectory16 = folder16.Replace(InputFileName16 & extensionsixteen, "")
            folder16 = TextBox1.Text.Replace(InputFileName16 & extensionsixteen, "")

            Do While My.Computer.FileSystem.FileExists(folder16 & InputFileName16 & " WMV.wmv")
                MsgBox("The file " & InputFileName16 & " WMV.wmv already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName16.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder16 & newfilename47)
                MsgBox("The file " & newfilename47 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName16.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename47) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory16

            Dim conversionsixteen As String = AppDirect & "FFMPEG.EXE"
            ' Highest differs from High only in the quantizer, which drops to 1.
            Dim conversionoptionssixteen As String = "-i """ & newfilename46 & extensionsixteen & """ -s 320x240 -qscale 1 -b 50 -ar 22050 -ab 64 -ac 2 " & newfilename48 & "Converting.wmv"

            Dim VideoProcess115 As New ProcessStartInfo(conversionsixteen, conversionoptionssixteen)
            VideoProcess115.CreateNoWindow = True
            VideoProcess115.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess115).Dispose()

        ElseIf ComboBox1.Text = "Cell Phone (H.263 3GP) Low Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' 3GP Low locals: InputFileName17 and newfilename49 give the input base name,
            ' InputFileName42 and newfilename50 the full name, and InputFileName43 and
            ' newfilename51 the output base name.
            InputFileName17 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename49 = InputFileName17.Replace(" ", "")
            InputFileName42 = Path.GetFileName(TextBox1.Text)
            newfilename50 = InputFileName42.Replace(" ", "")
            InputFileName43 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename51 = InputFileName43.Replace(" ", "")
            extensionseventeen = Path.GetExtension(TextBox1.Text)
            folder17 = TextBox1.Text
            VideoInputDirectory17 = folder17.Replace(InputFileName17 & extensionseventeen, "")
            folder17 = TextBox1.Text.Replace(InputFileName17 & extensionseventeen, "")

            ' Waits on the base name plus 3GP.3gp, while the encoder output is the space-free base
            ' name plus Converting.3gp.
            Do While My.Computer.FileSystem.FileExists(folder17 & InputFileName17 & " 3GP.3gp")
                MsgBox("The file " & InputFileName17 & " 3GP.3gp already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName17.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder17 & newfilename50)
                MsgBox("The file " & newfilename50 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName17.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename50) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory17

            Dim conversionseventeen As String = AppDirect & "FFMPEG.EXE"
            ' Forces the H.263 video codec. The frame sizes used by the four 3GP qualities,
            ' 128x96, 176x144 and 352x288, are picture sizes defined by the H.263 standard. Low
            ' also uses 10 frames per second, -b 30, and 8000 Hz mono audio at -ab 12. Example: -i
            ' "MyClip.avi" -vcodec h263 -s 128x96 -r 10 -b 30 -ar 8000 -ab 12 -ac 1
            ' MyClipConverting.3gp.
            Dim conversionoptionsseventeen As String = "-i """ & newfilename49 & extensionseventeen & """ -vcodec h263 -s 128x96 -r 10 -b 30 -ar 8000 -ab 12 -ac 1 " & newfilename51 & "Converting.3gp"

            Dim VideoProcess116 As New ProcessStartInfo(conversionseventeen, conversionoptionsseventeen)
            VideoProcess116.CreateNoWindow = True
            VideoProcess116.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess116).Dispose()

        ElseIf ComboBox1.Text = "Cell Phone (H.263 3GP) Medium Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' 3GP Medium locals: InputFileName18 and newfilename52 give the input base name,
            ' InputFileName44 and newfilename53 the full name, and InputFileName45 and
            ' newfilename54 the output base name.
            InputFileName18 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename52 = InputFileName18.Replace(" ", "")
            InputFileName44 = Path.GetFileName(TextBox1.Text)
            newfilename53 = InputFileName44.Replace(" ", "")
            InputFileName45 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename54 = InputFileName45.Replace(" ", "")
            extensioneighteen = Path.GetExtension(TextBox1.Text)
            folder18 = TextBox1.Text
            VideoInputDirectory18 = folder18.Replace(InputFileName18 & extensioneighteen, "")
            folder18 = TextBox1.Text.Replace(InputFileName18 & extensioneighteen, "")

            Do While My.Computer.FileSystem.FileExists(folder18 & InputFileName18 & " 3GP.3gp")
                MsgBox("The file " & InputFileName18 & " 3GP.3gp already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName18.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder18 & newfilename53)
                MsgBox("The file " & newfilename53 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName18.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename53) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory18

            Dim conversioneighteen As String = AppDirect & "FFMPEG.EXE"
            ' Medium moves to 176x144 at 12 frames per second with quantizer 15. The audio stays
            ' at 8000 Hz mono and -ab 12 in all four 3GP qualities.
            Dim conversionoptionseighteen As String = "-i """ & newfilename52 & extensioneighteen & """ -vcodec h263 -qscale 15 -s 176x144 -r 12 -b 30 -ar 8000 -ab 12 -ac 1 " & newfilename54 & "Converting.3gp"

            Dim VideoProcess117 As New ProcessStartInfo(conversioneighteen, conversionoptionseighteen)
            VideoProcess117.CreateNoWindow = True
            VideoProcess117.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess117).Dispose()

        ElseIf ComboBox1.Text = "Cell Phone (H.263 3GP) High Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' 3GP High locals: InputFileName19 and newfilename55 give the input base name,
            ' InputFileName46 and newfilename56 the full name, and InputFileName47 and
            ' newfilename57 the output base name.
            InputFileName19 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename55 = InputFileName19.Replace(" ", "")
            InputFileName46 = Path.GetFileName(TextBox1.Text)
            newfilename56 = InputFileName46.Replace(" ", "")
            InputFileName47 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename57 = InputFileName47.Replace(" ", "")
            extensionnineteen = Path.GetExtension(TextBox1.Text)
            folder19 = TextBox1.Text
            VideoInputDirectory19 = folder19.Replace(InputFileName19 & extensionnineteen, "")
            folder19 = TextBox1.Text.Replace(InputFileName19 & extensionnineteen, "")

            Do While My.Computer.FileSystem.FileExists(folder19 & InputFileName19 & " 3GP.3gp")
                MsgBox("The file " & InputFileName19 & " 3GP.3gp already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName19.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder19 & newfilename56)
                MsgBox("The file " & newfilename56 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName19.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename56) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory19

            Dim conversionnineteen As String = AppDirect & "FFMPEG.EXE"
            ' High keeps 176x144 but raises the frame rate to 15 and tightens the quantizer to 7.
            Dim conversionoptionsnineteen As String = "-i """ & newfilename55 & extensionnineteen & """ -vcodec h263 -qscale 7 -s 176x144 -r 15 -b 30 -ar 8000 -ab 12 -ac 1 " & newfilename57 & "Converting.3gp"

            Dim VideoProcess118 As New ProcessStartInfo(conversionnineteen, conversionoptionsnineteen)
            VideoProcess118.CreateNoWindow = True
            VideoProcess118.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess118).Dispose()

        ElseIf ComboBox1.Text = "Cell Phone (H.263 3GP) Highest Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' 3GP Highest locals: InputFileName20 and newfilename58 give the input base name,
            ' InputFileName48 and newfilename59 the full name, and InputFileName49 and
            ' newfilename60 the output base name.
            InputFileName20 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename58 = InputFileName20.Replace(" ", "")
            InputFileName48 = Path.GetFileName(TextBox1.Text)
            newfilename59 = InputFileName48.Replace(" ", "")
            InputFileName49 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename60 = InputFileName49.Replace(" ", "")
            extensiontwenty = Path.GetExtension(TextBox1.Text)
            folder20 = TextBox1.Text
            VideoInputDirectory20 = folder20.Replace(InputFileName20 & extensiontwenty, "")
            folder20 = TextBox1.Text.Replace(InputFileName20 & extensiontwenty, "")

            Do While My.Computer.FileSystem.FileExists(folder20 & InputFileName20 & " 3GP.3gp")
                MsgBox("The file " & InputFileName20 & " 3GP.3gp already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName20.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder20 & newfilename59)
                MsgBox("The file " & newfilename59 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName20.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename59) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory20

            Dim conversiontwenty As String = AppDirect & "FFMPEG.EXE"
            ' Highest is the only 3GP setting at 352x288, with quantizer 1 and 15 frames per
            ' second.
            Dim conversionoptionstwenty As String = "-i """ & newfilename58 & extensiontwenty & """ -vcodec h263 -qscale 1 -s 352x288 -r 15 -b 30 -ar 8000 -ab 12 -ac 1 " & newfilename60 & "Converting.3gp"

            Dim VideoProcess119 As New ProcessStartInfo(conversiontwenty, conversionoptionstwenty)
            VideoProcess119.CreateNoWindow = True
            VideoProcess119.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess119).Dispose()

        ElseIf ComboBox1.Text = "XVid MPEG-4 Codec (AVI) Low Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' AVI Low locals: InputFileName21 and newfilename61 give the input base name,
            ' InputFileName50 and newfilename62 the full name, and InputFileName51 and
            ' newfilename63 the output base name.
            InputFileName21 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename61 = InputFileName21.Replace(" ", "")
            InputFileName50 = Path.GetFileName(TextBox1.Text)
            newfilename62 = InputFileName50.Replace(" ", "")
            InputFileName51 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename63 = InputFileName51.Replace(" ", "")
            extensiontwentyone = Path.GetExtension(TextBox1.Text)
            folder21 = TextBox1.Text
            VideoInputDirectory21 = folder21.Replace(InputFileName21 & extensiontwentyone, "")
            folder21 = TextBox1.Text.Replace(InputFileName21 & extensiontwentyone, "")

            ' Waits on the base name plus AVI.avi, while the encoder output is the space-free base
            ' name plus Converting.avi. Even when the source is itself an .avi, the output name
            ' differs from the input name by the Converting suffix, so the encoder does not write
            ' over its own input.
            Do While My.Computer.FileSystem.FileExists(folder21 & InputFileName21 & " AVI.avi")
                MsgBox("The file " & InputFileName21 & " AVI.avi already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName21.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder21 & newfilename62)
                MsgBox("The file " & newfilename62 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName21.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename62) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory21

            Dim conversiontwentyone As String = AppDirect & "FFMPEG.EXE"
            ' -vcodec xvid selects the Xvid codec by name. Low uses 320x240 at -b 200 with no -r,
            ' and 22050 Hz mono audio at -ab 64. Example: -i "MyClip.avi" -vcodec xvid -s 320x240
            ' -b 200 -ar 22050 -ab 64 -ac 1 MyClipConverting.avi.
            Dim conversionoptionstwentyone As String = "-i """ & newfilename61 & extensiontwentyone & """ -vcodec xvid -s 320x240 -b 200 -ar 22050 -ab 64 -ac 1 " & newfilename63 & "Converting.avi"

            Dim VideoProcess120 As New ProcessStartInfo(conversiontwentyone, conversionoptionstwentyone)
            VideoProcess120.CreateNoWindow = True
            VideoProcess120.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess120).Dispose()

        ElseIf ComboBox1.Text = "XVid MPEG-4 Codec (AVI) Medium Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' AVI Medium locals: InputFileName22 and newfilename64 give the input base name,
            ' InputFileName52 and newfilename65 the full name, and InputFileName53 and
            ' newfilename66 the output base name.
            InputFileName22 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename64 = InputFileName22.Replace(" ", "")
            InputFileName52 = Path.GetFileName(TextBox1.Text)
            newfilename65 = InputFileName52.Replace(" ", "")
            InputFileName53 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename66 = InputFileName53.Replace(" ", "")
            extensiontwentytwo = Path.GetExtension(TextBox1.Text)
            folder22 = TextBox1.Text
            VideoInputDirectory22 = folder22.Replace(InputFileName22 & extensiontwentytwo, "")
            folder22 = TextBox1.Text.Replace(InputFileName22 & extensiontwentytwo, "")

            Do While My.Computer.FileSystem.FileExists(folder22 & InputFileName22 & " AVI.avi")
                MsgBox("The file " & InputFileName22 & " AVI.avi already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName22.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder22 & newfilename65)
                MsgBox("The file " & newfilename65 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName22.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename65) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory22

            Dim conversiontwentytwo As String = AppDirect & "FFMPEG.EXE"
            ' Medium adds quantizer 15 and stereo audio. Size and bitrate stay as in Low.
            Dim conversionoptionstwentytwo As String = "-i """ & newfilename64 & extensiontwentytwo & """ -vcodec xvid -qscale 15 -s 320x240 -b 200 -ar 22050 -ab 64 -ac 2 " & newfilename66 & "Converting.avi"

            Dim VideoProcess121 As New ProcessStartInfo(conversiontwentytwo, conversionoptionstwentytwo)
            VideoProcess121.CreateNoWindow = True
            VideoProcess121.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess121).Dispose()

        ElseIf ComboBox1.Text = "XVid MPEG-4 Codec (AVI) High Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' AVI High locals: InputFileName23 and newfilename67 give the input base name,
            ' InputFileName54 and newfilename68 the full name, and InputFileName55 and
            ' newfilename69 the output base name.
            InputFileName23 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename67 = InputFileName23.Replace(" ", "")
            InputFileName54 = Path.GetFileName(TextBox1.Text)
            newfilename68 = InputFileName54.Replace(" ", "")
            InputFileName55 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename69 = InputFileName55.Replace(" ", "")
            extensiontwentythree = Path.GetExtension(TextBox1.Text)
            folder23 = TextBox1.Text
            VideoInputDirectory23 = folder23.Replace(InputFileName23 & extensiontwentythree, "")
            folder23 = TextBox1.Text.Replace(InputFileName23 & extensiontwentythree, "")

            Do While My.Computer.FileSystem.FileExists(folder23 & InputFileName23 & " AVI.avi")
                MsgBox("The file " & InputFileName23 & " AVI.avi already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName23.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder23 & newfilename68)
                MsgBox("The file " & newfilename68 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName23.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename68) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory23

            Dim conversiontwentythree As String = AppDirect & "FFMPEG.EXE"
            ' High changes only the quantizer, to 7.
            Dim conversionoptionstwentythree As String = "-i """ & newfilename67 & extensiontwentythree & """ -vcodec xvid -qscale 7 -s 320x240 -b 200 -ar 22050 -ab 64 -ac 2 " & newfilename69 & "Converting.avi"

            Dim VideoProcess122 As New ProcessStartInfo(conversiontwentythree, conversionoptionstwentythree)
            VideoProcess122.CreateNoWindow = True
            VideoProcess122.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess122).Dispose()

        ElseIf ComboBox1.Text = "XVid MPEG-4 Codec (AVI) Highest Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' AVI Highest locals: InputFileName24 and newfilename70 give the input base name,
            ' InputFileName56 and newfilename71 the full name, and InputFileName57 and
            ' newfilename72 the output base name.
            InputFileName24 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename70 = InputFileName24.Replace(" ", "")
            InputFileName56 = Path.GetFileName(TextBox1.Text)
            newfilename71 = InputFileName56.Replace(" ", "")
            InputFileName57 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename72 = InputFileName57.Replace(" ", "")
            extensiontwentyfour = Path.GetExtension(TextBox1.Text)
            folder24 = TextBox1.Text
            VideoInputDirectory24 = folder24.Replace(InputFileName24 & extensiontwentyfour, "")
            folder24 = TextBox1.Text.Replace(InputFileName24 & extensiontwentyfour, "")

            Do While My.Computer.FileSystem.FileExists(folder24 & InputFileName24 & " AVI.avi")
                MsgBox("The file " & InputFileName24 & " AVI.avi already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName24.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder24 & newfilename71)
                MsgBox("The file " & newfilename71 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName24.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename71) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory24

            Dim conversiontwentyfour As String = AppDirect & "FFMPEG.EXE"
            ' Highest changes only the quantizer, to 1.
            Dim conversionoptionstwentyfour As String = "-i """ & newfilename70 & extensiontwentyfour & """ -vcodec xvid -qscale 1 -s 320x240 -b 200 -ar 22050 -ab 64 -ac 2 " & newfilename72 & "Converting.avi"

            Dim VideoProcess123 As New ProcessStartInfo(conversiontwentyfour, conversionoptionstwentyfour)
            VideoProcess123.CreateNoWindow = True
            VideoProcess123.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess123).Dispose()

        ElseIf ComboBox1.Text = "MPEG Audio Layer 3 (MP3) Low Quality" Then

            ' The MP3 branches run the same wait, rename and directory steps as the video
            ' branches, and VideoName is still set from the source name. Locals: InputFileName25
            ' and newfilename73 give the input base name, InputFileName58 and newfilename74 the
            ' full name, and InputFileName59 and newfilename75 the output base name.
            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            InputFileName25 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename73 = InputFileName25.Replace(" ", "")
            InputFileName58 = Path.GetFileName(TextBox1.Text)
            newfilename74 = InputFileName58.Replace(" ", "")
            InputFileName59 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename75 = InputFileName59.Replace(" ", "")
            extensiontwentyfive = Path.GetExtension(TextBox1.Text)
            folder25 = TextBox1.Text
            VideoInputDirectory25 = folder25.Replace(InputFileName25 & extensiontwentyfive, "")
            folder25 = TextBox1.Text.Replace(InputFileName25 & extensiontwentyfive, "")

            ' Waits on the base name plus MP3.mp3, for example C:\Videos\My Clip MP3.mp3.
            Do While My.Computer.FileSystem.FileExists(folder25 & InputFileName25 & " MP3.mp3")
                MsgBox("The file " & InputFileName25 & " MP3.mp3 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName25.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder25 & newfilename74)
                MsgBox("The file " & newfilename74 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName25.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename74) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory25

            Dim conversiontwentyfive As String = AppDirect & "FFMPEG.EXE"
            ' Carries only audio options, and the .mp3 extension of the output name tells the
            ' encoder to write MP3 output. Low resamples to 22050 Hz stereo at -ab 96. Example: -i
            ' "MyClip.avi" -ar 22050 -ab 96 -ac 2 MyClipConverting.mp3.
            Dim conversionoptionstwentyfive As String = "-i """ & newfilename73 & extensiontwentyfive & """ -ar 22050 -ab 96 -ac 2 " & newfilename75 & "Converting.mp3"

            Dim VideoProcess124 As New ProcessStartInfo(conversiontwentyfive, conversionoptionstwentyfive)
            VideoProcess124.CreateNoWindow = True
            VideoProcess124.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess124).Dispose()

        ElseIf ComboBox1.Text = "MPEG Audio Layer 3 (MP3) Medium Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' MP3 Medium locals: InputFileName26 and newfilename76 give the input base name,
            ' InputFileName60 and newfilename77 the full name, and InputFileName61 and
            ' newfilename78 the output base name.
            InputFileName26 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename76 = InputFileName26.Replace(" ", "")
            InputFileName60 = Path.GetFileName(TextBox1.Text)
            newfilename77 = InputFileName60.Replace(" ", "")
            InputFileName61 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename78 = InputFileName61.Replace(" ", "")
            extensiontwentysix = Path.GetExtension(TextBox1.Text)
            folder26 = TextBox1.Text
            VideoInputDirectory26 = folder26.Replace(InputFileName26 & extensiontwentysix, "")
            folder26 = TextBox1.Text.Replace(InputFileName26 & extensiontwentysix, "")

            Do While My.Computer.FileSystem.FileExists(folder26 & InputFileName26 & " MP3.mp3")
                MsgBox("The file " & InputFileName26 & " MP3.mp3 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName26.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder26 & newfilename77)
                MsgBox("The file " & newfilename77 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName26.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename77) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory26

            Dim conversiontwentysix As String = AppDirect & "FFMPEG.EXE"
            ' Medium raises the sample rate to 44100 Hz and the audio bitrate to 128.
            Dim conversionoptionstwentysix As String = "-i """ & newfilename76 & extensiontwentysix & """ -ar 44100 -ab 128 -ac 2 " & newfilename78 & "Converting.mp3"

            Dim VideoProcess125 As New ProcessStartInfo(conversiontwentysix, conversionoptionstwentysix)
            VideoProcess125.CreateNoWindow = True
            VideoProcess125.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess125).Dispose()

        ElseIf ComboBox1.Text = "MPEG Audio Layer 3 (MP3) High Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' MP3 High locals: InputFileName27 and newfilename79 give the input base name,
            ' InputFileName62 and newfilename80 the full name, and InputFileName63 and
            ' newfilename81 the output base name.
            InputFileName27 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename79 = InputFileName27.Replace(" ", "")
            InputFileName62 = Path.GetFileName(TextBox1.Text)
            newfilename80 = InputFileName62.Replace(" ", "")
            InputFileName63 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename81 = InputFileName63.Replace(" ", "")
            extensiontwentyseven = Path.GetExtension(TextBox1.Text)
            folder27 = TextBox1.Text
            VideoInputDirectory27 = folder27.Replace(InputFileName27 & extensiontwentyseven, "")
            folder27 = TextBox1.Text.Replace(InputFileName27 & extensiontwentyseven, "")

            Do While My.Computer.FileSystem.FileExists(folder27 & InputFileName27 & " MP3.mp3")
                MsgBox("The file " & InputFileName27 & " MP3.mp3 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName27.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder27 & newfilename80)
                MsgBox("The file " & newfilename80 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName27.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename80) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory27

            Dim conversiontwentyseven As String = AppDirect & "FFMPEG.EXE"
            ' High uses 48000 Hz at -ab 192.
            Dim conversionoptionstwentyseven As String = "-i """ & newfilename79 & extensiontwentyseven & """ -ar 48000 -ab 192 -ac 2 " & newfilename81 & "Converting.mp3"

            Dim VideoProcess126 As New ProcessStartInfo(conversiontwentyseven, conversionoptionstwentyseven)
            VideoProcess126.CreateNoWindow = True
            VideoProcess126.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(VideoProcess126).Dispose()

        ElseIf ComboBox1.Text = "MPEG Audio Layer 3 (MP3) Highest Quality" Then

            VideoName = Path.GetFileNameWithoutExtension(TextBox1.Text)

            ' MP3 Highest locals: InputFileName28 and newfilename82 give the input base name,
            ' InputFileName64 and newfilename83 the full name, and InputFileName65 and
            ' newfilename84 the output base name.
            InputFileName28 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename82 = InputFileName28.Replace(" ", "")
            InputFileName64 = Path.GetFileName(TextBox1.Text)
            newfilename83 = InputFileName64.Replace(" ", "")
            InputFileName65 = Path.GetFileNameWithoutExtension(TextBox1.Text)
            newfilename84 = InputFileName65.Replace(" ", "")
            extensiontwentyeight = Path.GetExtension(TextBox1.Text)
            folder28 = TextBox1.Text
            VideoInputDirectory28 = folder28.Replace(InputFileName28 & extensiontwentyeight, "")
            folder28 = TextBox1.Text.Replace(InputFileName28 & extensiontwentyeight, "")

            Do While My.Computer.FileSystem.FileExists(folder28 & InputFileName28 & " MP3.mp3")
                MsgBox("The file " & InputFileName28 & " MP3.mp3 already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Do While InputFileName28.Contains(" ") AndAlso My.Computer.FileSystem.FileExists(folder28 & newfilename83)
                MsgBox("The file " & newfilename83 & " already exists in this directory. Please move or delete the file and select OK to continue.")
            Loop
            Timer1.Start()
            ProgressBar1.Visible = True
            LabelX3.Visible = True
            ButtonX2.Visible = False

            Me.Enabled = False

            If InputFileName28.Contains(" ") Then 'if the inputfile contains a space
                My.Computer.FileSystem.RenameFile(TextBox1.Text, newfilename83) 'rename the textbox.text to the new filename created earlier
            End If

            My.Computer.FileSystem.CurrentDirectory = VideoInputDirectory28

            Dim conversiontwentyeight As String = AppDirect & "FFMPEG.EXE"
            ' Highest keeps 48000 Hz and raises the audio bitrate to 256, the largest -ab value in
            ' this handler.
            Dim conversionoptionstwentyeight As String = "-i """ & newfilename82 & extensiontwentyeight & """ -ar 48000 -ab 256 -ac 2 " & newfilename84 & "Converting.mp3"

            Dim VideoProcess127 As New ProcessStartInfo(conversiontwentyeight, conversionoptionstwentyeight)
            VideoProcess127.CreateNoWindow = True
            VideoProcess127.WindowStyle = ProcessWindowStyle.Hidden
            ' Last launch in the chain. As in every branch, control leaves the handler right after
            ' the encoder starts, with the form disabled and the current directory pointing at the
            ' video's folder.
            Process.Start(VideoProcess127).Dispose()

        End If
    End Sub
End Class
