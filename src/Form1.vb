Imports DevComponents.DotNetBar
Imports System.Environment
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AppDirect already holds the program's folder, so this Replace finds the program file name
        ' only where a folder in the path carries it.
        AppDirect = AppDirect.Replace("MediaConverterPro.exe", "")
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' ShowDialog is combined with OK by bitwise And. OK is 1 and Cancel is 2, so the test is
        ' nonzero only for OK. Cancel leaves the previous path in TextBox1.
        Dim Files As New OpenFileDialog : Files.Filter = "All Files|*.*" : If Files.ShowDialog() And System.Windows.Forms.DialogResult.OK Then TextBox1.Text = Files.FileName
    End Sub
End Class
