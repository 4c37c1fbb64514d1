' Watches for the end of a media conversion and then finishes it. On each Timer1 tick, the text of
' ComboBox1 selects an output container, the source path in TextBox1 yields a temporary output
' path, and the handler tries to open that file. While the file cannot be opened, the tick changes
' nothing and the timer keeps polling. Once it opens, the timer stops, the form's controls are
' restored, and the output gets its final name beside the source. A source whose name has spaces
' is expected under its spaceless name at that point and gets its spaced name back before the
' output is renamed.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per Timer1 tick and compares ComboBox1.Text against 28 preset texts: seven output
    ''' containers at four quality levels each. The four quality entries of one container run
    ''' identical code here, since only the container picks the temporary extension and the final
    ''' suffix. Text that matches no entry falls through the whole chain, so the timer keeps ticking
    ''' and nothing else changes. Each branch derives names from TextBox1, probes for the temporary
    ''' output, and on success restores the controls and gives the output its final name.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' ComboBox1 is read again on every tick, so the branch follows whatever the box shows at
        ' that moment. Each comparison needs the whole item text, spaces and parentheses included.
        ' An item whose text matches none of the literals below is never finished by this handler.
        If ComboBox1.Text = "iPod Video (Apple QuickTime MOV) Low Quality" Then
            ' For "C:\Videos\My Clip.avi" this is "My Clip.avi", the name with its extension.
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            ' Only the last extension is stripped: "My Clip.avi" gives "My Clip", and "a.b.avi"
            ' gives "a.b". This spaced name is the one the finished files end up with.
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            ' Only the ordinary space character is removed, so "My Clip" gives "MyClip" while tabs
            ' and other whitespace stay. For a name with no spaces this equals filename, so the
            ' temporary name then differs from the source only by its suffix.
            Dim newfilename As String = filename.Replace(" ", "")
            ' Includes the leading dot, ".avi" in the example, and is empty for a path with no
            ' extension. It is used only to rebuild the source's own name in the back-rename
            ' below.
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            ' Removing "My Clip.avi" from "C:\Videos\My Clip.avi" leaves "C:\Videos\", trailing
            ' backslash included, so each path below is built by plain concatenation with no
            ' separator added. Replace removes every occurrence, so the result is the folder only
            ' when the name with its extension appears once, at the end of the path. With an empty
            ' TextBox1, Replace receives an empty search string and throws ArgumentException, and
            ' this line is outside the Try.
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            ' Holds the string "0", because the Integer is converted on assignment. The test
            ' against 1 further down converts it back to a number, so only the assignment of 1
            ' inside the Using block lets the finishing steps run.
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            ' Opening the temporary file throws while the file is missing or cannot yet be opened.
            ' The empty Catch swallows that, which leaves conversioncomplete at "0" and Timer1
            ' running. The next tick repeats the whole branch, so this probe is how the handler
            ' waits for the output.
            Try
                ' The reader is only a probe, and nothing is read from it. For "C:\Videos\My
                ' Clip.avi" the probed path is "C:\Videos\MyClipConverting.mov". End Using closes
                ' the handle before the rename and move below, which act on this same file.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mov")
                    ' The timer is stopped first, before any MsgBox. A modal message box keeps
                    ' pumping messages, so a still-running timer could enter this branch again and
                    ' repeat the finishing steps while the first box is open.
                    Timer1.Stop()
                    ' Set before the size check and the control changes. If a later statement in
                    ' this block throws, the Catch still leaves "1" here and the file is given its
                    ' final name anyway.
                    conversioncomplete = 1
                    ' Makes the form and its controls accept input again.
                    Me.Enabled = True
                    ' Together with the next two lines, this hides the progress display and shows
                    ' ButtonX2. These changes happen only on the tick whose probe succeeds.
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    ' Reads the size of the file the probe has just opened, while the reader is
                    ' still open.
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mov")
                    ' Only an empty file triggers the warning, so a file of a single byte passes.
                    ' An empty result still counts as complete: after the warning it is moved to
                    ' its final name and "Conversion Complete" is shown as well.
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            ' True only on a tick whose probe opened the file. On every other tick the branch ends
            ' here, having changed nothing.
            If conversioncomplete = 1 Then
                ' When the name holds a space, the temporary output was built from the spaceless
                ' name, and the source is expected under that name too, so both get new names.
                ' Without a space, newfilename equals filename and only the output needs renaming.
                If filename.Contains(" ") Then
                    ' RenameFile takes a bare new name, not a path, so the source stays in
                    ' folderstring; a name with a folder in it makes RenameFile throw
                    ' ArgumentException. The source is renamed first. If that rename throws
                    ' (nothing under the spaceless name, or the spaced name already taken), the
                    ' converted file keeps its temporary name.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' In the example, "C:\Videos\MyClipConverting.mov" becomes "C:\Videos\My Clip
                    ' MOV.mov". MoveFile is given the full target path, and True lets it replace an
                    ' earlier output of that name, as the PSP branches do with DeleteFile.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mov", folderstring & filename & " MOV.mov", True)
                Else
                    ' With no space in the name, the source keeps its name. For
                    ' "C:\Videos\Clip.avi", the file "C:\Videos\ClipConverting.mov" becomes
                    ' "C:\Videos\Clip MOV.mov", replacing an older file of that name.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mov", folderstring & filename & " MOV.mov", True)
                End If

                ' Shown only after the move has returned. A failing RenameFile or MoveFile above
                ' sits outside the Try, so its exception leaves the handler before this line.
                ' Timer1 is already stopped, so no later tick retries the rename.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "iPod Video (Apple QuickTime MOV) Medium Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            ' Second example: "D:\Media\Holiday 2.mkv" gives filename "Holiday 2", newfilename
            ' "Holiday2", formatstring ".mkv" and folderstring "D:\Media\". The probe below
            ' therefore looks for "D:\Media\Holiday2Converting.mov".
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            ' This polling matches the Low Quality entry exactly. The medium preset differs from
            ' it nowhere in this handler, so a change to the finishing steps has to be made in all
            ' four iPod branches.
            Try
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mov")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    ' The size check uses the same temporary path the probe opened,
                    ' "D:\Media\Holiday2Converting.mov" in the second example.
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mov")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' In the second example, "D:\Media\Holiday2.mkv" is renamed back to "Holiday
                    ' 2.mkv" in the same folder, restoring the name shown in TextBox1.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' Next, "D:\Media\Holiday2Converting.mov" moves to "D:\Media\Holiday 2
                    ' MOV.mov". The two steps are tied only by their order: if the first throws,
                    ' the second never runs.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mov", folderstring & filename & " MOV.mov", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mov", folderstring & filename & " MOV.mov", True)
                End If

                ' Reached only when neither the rename nor the move threw.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "iPod Video (Apple QuickTime MOV) High Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            ' For a path with no extension, such as "C:\Videos\Clip", this is "Clip", and
            ' formatstring below is empty.
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            ' With no extension, only "Clip" is removed, which still gives "C:\Videos\".
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The temporary extension is fixed by the container, not taken from the source. A
                ' ".wmv" source under an iPod preset is still probed as "<spaceless
                ' name>Converting.mov".
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mov")
                    Timer1.Stop()
                    conversioncomplete = 1
                    ' Runs once per conversion, because the timer was stopped two lines earlier.
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mov")
                    ' A zero length is the only failure signal checked; the content of the output
                    ' is never examined.
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' Example with several spaces: "My Summer Clip.avi" is expected as
                    ' "MySummerClip.avi" and here gets its spaced name back.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The output likewise becomes "My Summer Clip MOV.mov", in the folder of the
                    ' source.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mov", folderstring & filename & " MOV.mov", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mov", folderstring & filename & " MOV.mov", True)
                End If

                ' The title argument is passed with the button argument left empty, so the box
                ' shows only an OK button.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "iPod Video (Apple QuickTime MOV) Highest Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            ' Starts each tick at "0", since the variable is local and nothing carries over from
            ' an earlier failed probe.
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' All four iPod branches probe the same ".mov" name, so switching between iPod
                ' quality entries mid-conversion still finds the same file.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mov")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mov")
                    ' The warning only informs: it neither stops the move below nor suppresses the
                    ' completion box.
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' Renames within folderstring, so the spaced source returns to the folder it
                    ' was taken from.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The spaced output name keeps the user's original spelling, while the
                    ' temporary file carried the spaceless one.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mov", folderstring & filename & " MOV.mov", True)
                Else
                    ' A name without spaces skips the source rename entirely, so the source file
                    ' is never touched on this path.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mov", folderstring & filename & " MOV.mov", True)
                End If

                ' After the box is closed, nothing restarts Timer1 in this handler.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "iPhone Video (MPEG-4 MP4) Low Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' iPhone presets probe the same ".mp4" temporary name as the PSP presets, so for
                ' one source both families wait on the same file. Only the finishing steps below
                ' differ between them.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp4")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    ' The size read uses the ".mp4" temporary path, matching the probe on the line
                    ' above.
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp4")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The source is renamed back first, as in the iPod branches. If this throws,
                    ' MoveFile below never runs and the MP4 output stays at its temporary name.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' Unlike the PSP branches, no earlier "<name> MP4.mp4" is deleted first. The True
                    ' passed to MoveFile replaces a leftover from any earlier MP4 conversion instead.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp4", folderstring & filename & " MP4.mp4", True)
                Else
                    ' For "C:\Videos\Clip.avi", "C:\Videos\ClipConverting.mp4" becomes
                    ' "C:\Videos\Clip MP4.mp4".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp4", folderstring & filename & " MP4.mp4", True)
                End If

                ' Shown once; Timer1 was stopped before any box could appear.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "iPhone Video (MPEG-4 MP4) Medium Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            ' "Road Trip" gives "RoadTrip", so the probe looks for
            ' "<folder>RoadTripConverting.mp4".
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' Until this open succeeds, each tick reruns the name derivation above, which is
                ' cheap string work on TextBox1's current text.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp4")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp4")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' "RoadTrip.mov" becomes "Road Trip.mov" again, in the same folder.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The output becomes "Road Trip MP4.mp4". It has the same final name the PSP
                    ' presets produce for this source.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp4", folderstring & filename & " MP4.mp4", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp4", folderstring & filename & " MP4.mp4", True)
                End If

                ' Reached only when the rename and the move both succeeded.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "iPhone Video (MPEG-4 MP4) High Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            ' For "E:\A\B\Clip 1.mp4", removing "Clip 1.mp4" gives "E:\A\B\". A source that is
            ' itself an MP4 keeps its name, because the output carries the " MP4" suffix.
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The probe checks "E:\A\B\Clip1Converting.mp4" in that example.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp4")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp4")
                    ' Reading Length fails only if the file vanished after the probe opened it,
                    ' and any such exception is caught by the Catch below.
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' "E:\A\B\Clip1Converting.mp4" becomes "E:\A\B\Clip 1 MP4.mp4", next to the
                    ' source "E:\A\B\Clip 1.mp4".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp4", folderstring & filename & " MP4.mp4", True)
                Else
                    ' Without spaces, "Clip.mp4" yields "ClipConverting.mp4" and then "Clip
                    ' MP4.mp4".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp4", folderstring & filename & " MP4.mp4", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "iPhone Video (MPEG-4 MP4) Highest Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            ' Reset to "0" here, so only this tick's probe decides whether the finishing steps
            ' run.
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' This probe is identical to the other iPhone and PSP entries.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp4")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp4")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The back-rename needs the spaceless source to exist. Otherwise RenameFile
                    ' throws, and the exception leaves the handler uncaught.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' True lets an earlier "<name> MP4.mp4", from an iPhone or a PSP conversion,
                    ' be replaced.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp4", folderstring & filename & " MP4.mp4", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp4", folderstring & filename & " MP4.mp4", True)
                End If

                ' The completion box follows the move, so the file already has its final name when
                ' the box shows.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "PSP Video (H.264 MP4) Low Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The PSP probe is the same as the iPhone one; only the finishing steps that
                ' follow differ.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp4")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    ' The size is read while the reader still holds the file open.
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp4")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The PSP branches clear an earlier "<name> MP4.mp4" before renaming, so a
                    ' repeated PSP conversion does not hit RenameFile's IOException for an
                    ' existing target. The iPhone branches produce the same final name, so this
                    ' also removes an iPhone output made from the same source. DeleteFile with no
                    ' options deletes permanently rather than to the Recycle Bin.
                    If My.Computer.FileSystem.FileExists(folderstring & filename & " MP4.mp4") = True Then
                        My.Computer.FileSystem.DeleteFile(folderstring & filename & " MP4.mp4")
                    End If
                    ' Runs after the delete and before the output rename, so the source already
                    ' has its spaced name back when the output takes "My Clip MP4.mp4".
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' RenameFile takes a bare name, so "C:\Videos\MyClipConverting.mp4" becomes
                    ' "C:\Videos\My Clip MP4.mp4" in the same folder.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & "Converting.mp4", filename & " MP4.mp4")
                Else
                    ' This is the same clearing step for a name without spaces: "C:\Videos\Clip
                    ' MP4.mp4" is removed if present.
                    If My.Computer.FileSystem.FileExists(folderstring & filename & " MP4.mp4") = True Then
                        My.Computer.FileSystem.DeleteFile(folderstring & filename & " MP4.mp4")
                    End If
                    ' For "C:\Videos\Clip.avi", "C:\Videos\ClipConverting.mp4" becomes
                    ' "C:\Videos\Clip MP4.mp4", and the source is left alone.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & "Converting.mp4", filename & " MP4.mp4")
                End If

                ' Reached only if the delete and both renames succeeded.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "PSP Video (H.264 MP4) Medium Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' All four PSP entries probe this same ".mp4" name.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp4")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp4")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The check and the delete run before any rename, so a failed delete leaves
                    ' both the source and the output under their spaceless names.
                    If My.Computer.FileSystem.FileExists(folderstring & filename & " MP4.mp4") = True Then
                        My.Computer.FileSystem.DeleteFile(folderstring & filename & " MP4.mp4")
                    End If
                    ' The spaced source name comes back before the output rename.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The target name "Holiday 2 MP4.mp4" was cleared just above, so this rename
                    ' finds no file in its way.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & "Converting.mp4", filename & " MP4.mp4")
                Else
                    If My.Computer.FileSystem.FileExists(folderstring & filename & " MP4.mp4") = True Then
                        My.Computer.FileSystem.DeleteFile(folderstring & filename & " MP4.mp4")
                    End If
                    ' Same order for names without spaces: clear, then rename the temporary file.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & "Converting.mp4", filename & " MP4.mp4")
                End If

                ' The box appears only after the output holds its final name.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "PSP Video (H.264 MP4) High Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The probe fails quietly until the file can be opened, and the timer keeps
                ' ticking meanwhile.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp4")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp4")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' FileExists runs first, so DeleteFile is called only for a file that was
                    ' present a moment earlier.
                    If My.Computer.FileSystem.FileExists(folderstring & filename & " MP4.mp4") = True Then
                        My.Computer.FileSystem.DeleteFile(folderstring & filename & " MP4.mp4")
                    End If
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' In the example, "MyClipConverting.mp4" ends as "My Clip MP4.mp4".
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & "Converting.mp4", filename & " MP4.mp4")
                Else
                    If My.Computer.FileSystem.FileExists(folderstring & filename & " MP4.mp4") = True Then
                        ' Removes an earlier output of the same name, whichever preset produced
                        ' it.
                        My.Computer.FileSystem.DeleteFile(folderstring & filename & " MP4.mp4")
                    End If
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & "Converting.mp4", filename & " MP4.mp4")
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "PSP Video (H.264 MP4) Highest Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The probe here is identical to the other three PSP entries.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp4")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp4")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The FileExists test guards the delete, which would throw for a missing file.
                    If My.Computer.FileSystem.FileExists(folderstring & filename & " MP4.mp4") = True Then
                        My.Computer.FileSystem.DeleteFile(folderstring & filename & " MP4.mp4")
                    End If
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' Output rename, the last file step in this branch.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & "Converting.mp4", filename & " MP4.mp4")
                Else
                    If My.Computer.FileSystem.FileExists(folderstring & filename & " MP4.mp4") = True Then
                        My.Computer.FileSystem.DeleteFile(folderstring & filename & " MP4.mp4")
                    End If
                    ' No source rename is needed: the source name had no spaces to restore.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & "Converting.mp4", filename & " MP4.mp4")
                End If

                ' Shown once per conversion, after the final rename.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "Windows Media Video (V.7 WMV) Low Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' WMV presets probe "<spaceless name>Converting.wmv". For "C:\Videos\My Clip.avi"
                ' that is "C:\Videos\MyClipConverting.wmv".
                Using readm As New StreamReader(folderstring & newfilename & "Converting.wmv")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    ' The size read uses the same ".wmv" path as the probe.
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.wmv")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The source rename comes first; a failure here skips the move and leaves the
                    ' output at its temporary name.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' No earlier "<name> WMV.wmv" is removed first; the True passed to MoveFile
                    ' replaces a leftover from a previous WMV conversion.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.wmv", folderstring & filename & " WMV.wmv", True)
                Else
                    ' For "C:\Videos\Clip.avi", "C:\Videos\ClipConverting.wmv" becomes
                    ' "C:\Videos\Clip WMV.wmv".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.wmv", folderstring & filename & " WMV.wmv", True)
                End If

                ' The completion box follows the move.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "Windows Media Video (V.7 WMV) Medium Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The probe is identical for all four WMV entries.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.wmv")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.wmv")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' Gives "My Clip.avi" back its spaced name.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The output becomes "C:\Videos\My Clip WMV.wmv".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.wmv", folderstring & filename & " WMV.wmv", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.wmv", folderstring & filename & " WMV.wmv", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "Windows Media Video (V.7 WMV) High Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' A missing ".wmv" file only means another tick is needed.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.wmv")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.wmv")
                    If filesize.Length = 0 Then
                        ' Zero length is reported, but the move still follows.
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' "MySummerClip.mov" returns to "My Summer Clip.mov".
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.wmv", folderstring & filename & " WMV.wmv", True)
                Else
                    ' A source already in WMV, "Clip.wmv", ends beside its output "Clip WMV.wmv",
                    ' since the suffix keeps the names apart.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.wmv", folderstring & filename & " WMV.wmv", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "Windows Media Video (V.7 WMV) Highest Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The last WMV entry probes the same ".wmv" name as the other three.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.wmv")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.wmv")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The source is renamed back before the output is moved, as in every branch
                    ' with a spaced name.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.wmv", folderstring & filename & " WMV.wmv", True)
                Else
                    ' The overwrite flag replaces an older "Clip WMV.wmv".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.wmv", folderstring & filename & " WMV.wmv", True)
                End If

                ' Reached only after a successful move.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "Cell Phone (H.263 3GP) Low Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' 3GP presets probe "<spaceless name>Converting.3gp", for example
                ' "C:\Videos\MyClipConverting.3gp".
                Using readm As New StreamReader(folderstring & newfilename & "Converting.3gp")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    ' The size is read from the same ".3gp" path.
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.3gp")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' "C:\Videos\MyClip.avi" becomes "My Clip.avi" in the same folder.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' No earlier "<name> 3GP.3gp" is removed first; the True passed to MoveFile
                    ' replaces a leftover from a previous 3GP conversion.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.3gp", folderstring & filename & " 3GP.3gp", True)
                Else
                    ' For "C:\Videos\Clip.avi", "C:\Videos\ClipConverting.3gp" becomes
                    ' "C:\Videos\Clip 3GP.3gp".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.3gp", folderstring & filename & " 3GP.3gp", True)
                End If

                ' Shown after the move returns.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "Cell Phone (H.263 3GP) Medium Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' This probe matches the other 3GP entries.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.3gp")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.3gp")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' A failure of this back-rename leaves the handler before the move below.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The output becomes "<folder>My Clip 3GP.3gp".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.3gp", folderstring & filename & " 3GP.3gp", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.3gp", folderstring & filename & " 3GP.3gp", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "Cell Phone (H.263 3GP) High Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' Ticks keep failing quietly until the ".3gp" file can be opened.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.3gp")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.3gp")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The spaced source name is restored first.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.3gp", folderstring & filename & " 3GP.3gp", True)
                Else
                    ' A name without spaces goes straight to the move.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.3gp", folderstring & filename & " 3GP.3gp", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "Cell Phone (H.263 3GP) Highest Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The last 3GP entry uses the same probe as the other three.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.3gp")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.3gp")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' Replaces an earlier "<name> 3GP.3gp" if present.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.3gp", folderstring & filename & " 3GP.3gp", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.3gp", folderstring & filename & " 3GP.3gp", True)
                End If

                ' Shown once, after the move.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "XVid MPEG-4 Codec (AVI) Low Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' AVI presets probe "<spaceless name>Converting.avi". For "C:\Videos\My Clip.avi"
                ' that is "C:\Videos\MyClipConverting.avi", a different name from the source
                ' "MyClip.avi".
                Using readm As New StreamReader(folderstring & newfilename & "Converting.avi")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    ' The size is read from the ".avi" temporary path.
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.avi")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' For "C:\Videos\My Clip.avi", this renames "C:\Videos\MyClip.avi" to "My
                    ' Clip.avi".
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The source is renamed back to "My Clip.avi" just above, before this rename.
                    ' The suffix keeps the output from colliding with the source name. A leftover
                    ' "My Clip AVI.avi" is replaced, as MoveFile is passed True.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.avi", folderstring & filename & " AVI.avi", True)
                Else
                    ' For "C:\Videos\Clip.avi", "C:\Videos\ClipConverting.avi" becomes
                    ' "C:\Videos\Clip AVI.avi", while "Clip.avi" itself is untouched.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.avi", folderstring & filename & " AVI.avi", True)
                End If

                ' The completion box follows the move.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "XVid MPEG-4 Codec (AVI) Medium Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' This probe is identical for all four AVI entries.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.avi")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.avi")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' Restores the spaced source name before the move.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The output becomes "<folder>My Clip AVI.avi".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.avi", folderstring & filename & " AVI.avi", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.avi", folderstring & filename & " AVI.avi", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "XVid MPEG-4 Codec (AVI) High Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' A missing ".avi" temporary file just means another tick.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.avi")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.avi")
                    If filesize.Length = 0 Then
                        ' An empty output is reported, and the move below still runs.
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' If the spaceless source is missing, this throws and the move is skipped.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.avi", folderstring & filename & " AVI.avi", True)
                Else
                    ' Replaces an earlier "Clip AVI.avi".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.avi", folderstring & filename & " AVI.avi", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "XVid MPEG-4 Codec (AVI) Highest Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The last AVI entry uses the same probe as the other three.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.avi")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.avi")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.avi", folderstring & filename & " AVI.avi", True)
                Else
                    ' For a name without spaces, only the output is moved.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.avi", folderstring & filename & " AVI.avi", True)
                End If

                ' Shown only after a successful move.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "MPEG Audio Layer 3 (MP3) Low Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' MP3 presets probe "<spaceless name>Converting.mp3". For "C:\Videos\My Clip.avi"
                ' that is "C:\Videos\MyClipConverting.mp3".
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp3")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    ' The size is read from the ".mp3" temporary path.
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp3")
                    If filesize.Length = 0 Then
                        ' This branch shows the same codec message text as the video presets.
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' Gives the source its spaced name back before the move.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' No earlier "<name> MP3.mp3" is removed first; the True passed to MoveFile
                    ' replaces a leftover from a previous MP3 conversion.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp3", folderstring & filename & " MP3.mp3", True)
                Else
                    ' For "C:\Videos\Clip.avi", "C:\Videos\ClipConverting.mp3" becomes
                    ' "C:\Videos\Clip MP3.mp3".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp3", folderstring & filename & " MP3.mp3", True)
                End If

                ' The completion box follows the move.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "MPEG Audio Layer 3 (MP3) Medium Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' This probe is identical for all four MP3 entries.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp3")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp3")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' "MyClip.avi" returns to "My Clip.avi".
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    ' The output becomes "<folder>My Clip MP3.mp3".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp3", folderstring & filename & " MP3.mp3", True)
                Else
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp3", folderstring & filename & " MP3.mp3", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "MPEG Audio Layer 3 (MP3) High Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' Until the ".mp3" file can be opened, every tick ends in the empty Catch.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp3")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp3")
                    If filesize.Length = 0 Then
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' If this rename throws, the exception skips the move and the completion box.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp3", folderstring & filename & " MP3.mp3", True)
                Else
                    ' Replaces an earlier "Clip MP3.mp3".
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp3", folderstring & filename & " MP3.mp3", True)
                End If

                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        ElseIf ComboBox1.Text = "MPEG Audio Layer 3 (MP3) Highest Quality" Then
            Dim filetoconvert As String = Path.GetFileName(TextBox1.Text)
            Dim filename As String = Path.GetFileNameWithoutExtension(TextBox1.Text)
            Dim newfilename As String = filename.Replace(" ", "")
            Dim formatstring As String = Path.GetExtension(TextBox1.Text)
            Dim folderstring As String = TextBox1.Text.Replace(filename & formatstring, "")
            Dim conversioncomplete As String = 0
            Dim normalfolder As String = TextBox1.Text.Replace("\" & filetoconvert, "")
            normalfolder = normalfolder.Replace("\" & filename & formatstring, "")
            Try
                ' The last MP3 entry uses the same probe as the other three.
                Using readm As New StreamReader(folderstring & newfilename & "Converting.mp3")
                    Timer1.Stop()
                    conversioncomplete = 1
                    Me.Enabled = True
                    ProgressBar1.Visible = False
                    LabelX3.Visible = False
                    ButtonX2.Visible = True
                    Dim filesize As FileInfo = My.Computer.FileSystem.GetFileInfo(folderstring & newfilename & "Converting.mp3")
                    If filesize.Length = 0 Then
                        ' A zero length is the only check made on the output.
                        MsgBox("The video did not convert correctly, this can happen when you don't have the correct video codecs. Check the video format of the source video and find the proper codec for that format.")
                    End If
                End Using
            Catch ex As Exception
            End Try

            If conversioncomplete = 1 Then
                If filename.Contains(" ") Then
                    ' The spaced source name is restored before the output move.
                    My.Computer.FileSystem.RenameFile(folderstring & newfilename & formatstring, filename & formatstring)
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp3", folderstring & filename & " MP3.mp3", True)
                Else
                    ' For names without spaces, only the output is moved.
                    My.Computer.FileSystem.MoveFile(folderstring & newfilename & "Converting.mp3", folderstring & filename & " MP3.mp3", True)
                End If

                ' This is the last preset in the chain. Text matching none of the 28 entries
                ' reaches End If with no effect.
                MsgBox("Conversion Complete", , "Conversion Status")
            End If
        End If
    End Sub

End Class
