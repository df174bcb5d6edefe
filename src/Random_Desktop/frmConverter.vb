' Converts a picture chosen from a folder listing into a BMP file. Loading the form fills the list
' from My Pictures, and btnFolder and btnRefresh rebuild the list from DIR. Clicking a list entry
' loads that file into Preview, and btnConvert saves the previewed image. DIR and FILE carry the
' chosen folder and file name from the listing to the preview.
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Imaging

Namespace Random_Desktop
Public Class frmConverter
    ''' <summary>
    ''' Starts as My Pictures with a trailing separator and is replaced when another folder is
    ''' picked.
    ''' </summary>
    Dim DIR As String = My.Computer.FileSystem.SpecialDirectories.MyPictures & IO.Path.DirectorySeparatorChar
    Dim FILE As String
    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        On Error Resume Next
        ' Under On Error Resume Next a failing statement is skipped, so the Err check after the
        ' save also reports a failure raised here.
        Dim SrcBmp As New Bitmap(Preview.Image)
        Dim FileName As String
        Dim Result As MsgBoxResult

        FileName = PictureSelection.Text
        FileName = FileName.ToUpper

        If PictureSelection.SelectedIndex < 0 Then
            My.Computer.Audio.Play("C:\Windows\Media\ding.wav")
            Exit Sub
        Else
            ' The name is uppercased first, so "sunset.jpg" with FileType "JPG" becomes
            ' "SUNSET.BMP". Every match in the name is replaced, not only the extension.
            FileName = Replace(UCase(FileName), FileType.Text, "BMP")
            ' The output folder is always RandomBG under My Pictures, whatever DIR holds.
            SrcBmp.Save(My.Computer.FileSystem.SpecialDirectories.MyPictures & IO.Path.DirectorySeparatorChar & "RandomBG" & IO.Path.DirectorySeparatorChar & FileName, Imaging.ImageFormat.Bmp)

            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                Exit Sub
            End If

            Result = MsgBox("Are you done converting?", MsgBoxStyle.YesNo)

            If Result = vbYes Then
                Me.Close()
            Else
                Exit Sub
            End If
        End If

    End Sub

    Private Sub frmConverter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each Picture As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyPictures)
            PictureSelection.Items.Add(My.Computer.FileSystem.GetFileInfo(Picture).Name)
        Next Picture
    End Sub

    Private Sub PictureSelection_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureSelection.MouseClick
        Try
            FILE = PictureSelection.Text
            Dim Shown As Image = Preview.Image
            ' The old image is disposed only after the new one is set. A file that fails to load
            ' is ignored, and the previous preview stays.
            Preview.Image = Image.FromFile(DIR & FILE)
            If Shown IsNot Nothing Then Shown.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureSelection_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureSelection.MouseDoubleClick
        ' Removes only the list entry; the file itself stays on disk.
        PictureSelection.Items.Remove(PictureSelection.SelectedItem)
    End Sub

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        If FolderBrowser.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The trailing separator is needed because the preview path is built as DIR & FILE.
        DIR = FolderBrowser.SelectedPath & IO.Path.DirectorySeparatorChar
        PictureSelection.Items.Clear()

        For Each Picture As String In My.Computer.FileSystem.GetFiles(DIR)
            PictureSelection.Items.Add(My.Computer.FileSystem.GetFileInfo(Picture).Name)
        Next Picture
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        PictureSelection.Items.Clear()

        For Each Picture As String In My.Computer.FileSystem.GetFiles(DIR)
            PictureSelection.Items.Add(My.Computer.FileSystem.GetFileInfo(Picture).Name)
        Next Picture
    End Sub

    Private Sub frmConverter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Also runs when btnConvert calls Me.Close.
        frmRD.Show()
    End Sub
End Class
End Namespace
