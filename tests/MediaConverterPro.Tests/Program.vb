Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the program as My.Application does, and plays the user at its dialogs.</summary>
Friend Class Program
    Inherits Global.MediaConverterPro.My.MyApplication

    Public Const Notice As String = "The converted video will be saved in its original folder."

    ''' <summary>Form1 as the program creates and shows it. The test host is another executable, so
    ''' the program folder is pointed at the build output that holds MediaConverterPro.exe and
    ''' FFMPEG.EXE.</summary>
    Public Shared Function Start() As Form1
        Dim program As New Program()
        program.OnCreateMainForm()
        Dim form As Form1 = program.MainForm
        form.Show()
        GetType(Form1).GetField("AppDirect", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath) & Path.DirectorySeparatorChar)
        Return form
    End Function

    ''' <summary>Runs the action, then keeps the message loop going until a box saying lastText has
    ''' shown. Every message box is read, handed to onBox and closed with OK; an Open dialog is
    ''' answered with the file chosen, or cancelled when that is Nothing. Returns the texts of the
    ''' boxes, and the dialog's title, in the order they showed.</summary>
    Public Shared Function Answer(ByVal action As Action, Optional ByVal lastText As String = Nothing,
                                  Optional ByVal onBox As Action(Of String) = Nothing, Optional ByVal chosen As String = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim watch As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler watch.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not box.Visible OrElse Not seen.Add(box) Then Continue For
                    If box.GetType().Name = "MessageBoxForm" Then
                        Dim text As String = Field(box, "msgbox_text")
                        texts.Add(text)
                        If onBox IsNot Nothing Then onBox(text)
                        box.DialogResult = DialogResult.OK
                    ElseIf box.GetType().Name = "DialogForm" Then
                        texts.Add(box.Text)
                        Dim dialog As Object = Field(box, "owner")
                        If chosen Is Nothing Then
                            Field(dialog, "cancelButton").PerformClick()
                        Else
                            Field(dialog, "fileNameComboBox").Text = chosen
                            Field(dialog, "openSaveButton").PerformClick()
                        End If
                    End If
                Next
            End Sub
        watch.Start()
        Try
            action()
            Dim deadline As Date = Date.Now.AddMinutes(2)
            While lastText IsNot Nothing AndAlso Not texts.Contains(lastText) AndAlso Date.Now < deadline
                Application.DoEvents()
                Thread.Sleep(20)
            End While
        Finally
            watch.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>A private field of Mono's Windows Forms, such as a message box's text.</summary>
    Private Shared Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim type As Type = owner.GetType()
        While type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            type = type.BaseType
        End While
        Return type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
    End Function

    ''' <summary>A new folder, holding a 2-second 320x240 clip with sound under the given name.</summary>
    Public Shared Function MakeClip(ByVal name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim clip As String = Path.Combine(folder, name)
        RunTool("ffmpeg", "-v error -f lavfi -i testsrc=size=320x240:rate=10:duration=2 -f lavfi -i sine=duration=2 """ & clip & """")
        Return clip
    End Function

    ''' <summary>The frame sizes and sample rates of a media file's streams, one line each.</summary>
    Public Shared Function Probe(ByVal file As String) As String
        Return RunTool("ffprobe", "-v error -show_entries stream=width,height,sample_rate -of csv=p=0 """ & file & """")
    End Function

    Private Shared Function RunTool(ByVal file As String, ByVal arguments As String) As String
        Dim start As New ProcessStartInfo(file, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool As Process = Process.Start(start)
            Dim output As String = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return output
        End Using
    End Function
End Class
