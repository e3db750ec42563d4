' Displays sample images of spreadsheet, CSV and text file layouts in three picture boxes, and two
' radio buttons pick which numbered set is shown. Load builds the sample folder path, checks the
' first option and loads its images, and every radio change reloads them through CheckSelection.
Option Compare Text
Public Class frmFileFormats
    Private fpath As String
    Private no As Integer
    Private Sub frmFileFormats_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmfileFormats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Strips a bin\debug segment so that, when run from a debug build, the Data folder is
        ' looked up under the project folder.
        fpath = Replace(Application.StartupPath, "\bin\debug", "")
        ' The trailing separator is required because CheckSelection appends file names directly to
        ' fpath.
        fpath = IO.Path.Combine(fpath, "Data", "Sample Formats") & IO.Path.DirectorySeparatorChar
        rd1.Checked = True
        CheckSelection()
    End Sub

    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click
        Me.Close()
    End Sub
    Private Sub CheckSelection()
        If rd1.Checked = True Then
            no = 1
        ElseIf rd2.Checked = True Then
            no = 2
        End If

        ' For example, no = 2 loads Excel2.jpg, CSV2.jpg and Text2.jpg; if neither option is
        ' checked, no keeps its previous value.
        PictureBox1.Image = Image.FromFile(fpath & "Excel" & no & ".jpg")
        PictureBox2.Image = Image.FromFile(fpath & "CSV" & no & ".jpg")
        PictureBox3.Image = Image.FromFile(fpath & "Text" & no & ".jpg")

    End Sub
    ''' <summary>
    ''' Switching options raises CheckedChanged on both buttons, so the images are reloaded twice.
    ''' </summary>
    Private Sub rd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd1.CheckedChanged
        CheckSelection()
    End Sub

    Private Sub rd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd2.CheckedChanged
        CheckSelection()
    End Sub
End Class
