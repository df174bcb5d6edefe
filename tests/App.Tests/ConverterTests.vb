''' <summary>
''' Tests the picture converter opened from program 1's main window. xUnit builds a new instance for
''' each test, so the constructor rebuilds My Pictures first: a 30-pixel x.jpg and a text file at
''' the top, a 40-pixel y.jpg in Other, and an empty RandomBG. It also drops the cached forms. A
''' test calls Answer before the click that opens a dialog, because PerformClick does not return
''' until the dialog closes. Picture, listing and click helpers are shared from Program1Tests.
''' </summary>
Public Class ConverterTests

    Shared ReadOnly MyPictures As String = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
    Shared ReadOnly RandomBG As String = Path.Combine(MyPictures, "RandomBG")
    Shared ReadOnly Other As String = Path.Combine(MyPictures, "Other")

    Public Sub New()
        ' Deleting My Pictures whole also empties RandomBG, so files converted by an earlier test
        ' cannot affect the Directory.GetFiles checks.
        If Directory.Exists(MyPictures) Then Directory.Delete(MyPictures, True)
        Directory.CreateDirectory(RandomBG)
        Directory.CreateDirectory(Other)
        ' AddPicture combines the name with RandomBG, but Path.Combine returns a rooted second
        ' path unchanged, so the picture lands at the full path given here.
        Program1Tests.AddPicture(Path.Combine(MyPictures, "x.jpg"), 30)
        File.WriteAllText(Path.Combine(MyPictures, "notes.txt"), "no picture")
        Program1Tests.AddPicture(Path.Combine(Other, "y.jpg"), 40)
        ' With the default instances set to Nothing, the next access creates a new form rather
        ' than reusing one from an earlier test.
        My.MyProject.Forms.frmRD = Nothing
        My.MyProject.Forms.frmConverter = Nothing
    End Sub

    ' Opens the converter from program 1's main window, as a user does.
    Shared Function Open() As frmConverter
        Program1Tests.Start().btnConvert.PerformClick()
        Return My.MyProject.Forms.frmConverter
    End Function

    ' Answers the next modal dialog as a user would: does choose in it, then clicks the button, if one is named.
    Shared Sub Answer(button As String, Optional choose As Action(Of Form) = Nothing)
        ' A Windows Forms timer ticks on the UI thread, and the open dialog keeps pumping
        ' messages, so the handler runs while the click is still blocked. It polls every 100 ms.
        Dim Timer As New Timer With {.Interval = 100}
        AddHandler Timer.Tick, Sub()
                                   Dim Dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(Form) Form.Modal)
                                   If Dialog Is Nothing Then Exit Sub
                                   ' Stopping at the first dialog found makes one Answer call
                                   ' handle exactly one dialog.
                                   Timer.Stop()
                                   If choose IsNot Nothing Then choose(Dialog)
                                   ' Buttons are matched by exact caption; First throws if none
                                   ' matches.
                                   If button IsNot Nothing Then Dialog.Controls.OfType(Of Button).First(Function(Found) Found.Text = button).PerformClick()
                               End Sub
        Timer.Start()
    End Sub

    <Fact>
    Public Sub ListsMyPicturesAChosenFolderAndRefreshes()
        Dim Converter = Open()
        ' The list starts in My Pictures and shows its files, the text file included, but not its
        ' subfolders.
        Assert.Equal(New Object() {"notes.txt", "x.jpg"}, Program1Tests.Names(Converter.PictureSelection))

        Answer("Cancel")
        Converter.btnFolder.PerformClick()
        Assert.Equal(New Object() {"notes.txt", "x.jpg"}, Program1Tests.Names(Converter.PictureSelection))

        Answer("OK", Sub(Dialog)
                         Dim Tree = Dialog.Controls.OfType(Of TreeView).Single()
                         ' Nodes(0) is taken as the root whose children include the Other folder.
                         Tree.SelectedNode = Tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(Node) Node.Text = "Other")
                     End Sub)
        Converter.btnFolder.PerformClick()
        Assert.Equal(New Object() {"y.jpg"}, Program1Tests.Names(Converter.PictureSelection))

        ' A double-click removes the item from the list only, and Refresh lists the chosen folder
        ' again, not My Pictures.
        Program1Tests.ClickItem(Converter.PictureSelection, 0, 2)
        Assert.Empty(Converter.PictureSelection.Items)
        Converter.btnRefresh.PerformClick()
        Assert.Equal(New Object() {"y.jpg"}, Program1Tests.Names(Converter.PictureSelection))
    End Sub

    <Fact>
    Public Sub ClickingAPictureShowsItAndANonPictureKeepsIt()
        Dim Converter = Open()

        Program1Tests.ClickItem(Converter.PictureSelection, Converter.PictureSelection.Items.IndexOf("x.jpg"))
        Assert.Equal(30, Converter.Preview.Image.Width)
        Program1Tests.ClickItem(Converter.PictureSelection, Converter.PictureSelection.Items.IndexOf("notes.txt"))
        ' Clicking a non-picture leaves the 30-pixel preview of x.jpg in place.
        Assert.Equal(30, Converter.Preview.Image.Width)
    End Sub

    <Fact>
    Public Sub ConvertSavesABmpInRandomBGAndAsksIfDone()
        Dim Converter = Open()
        Converter.FileType.Text = "JPG"
        Program1Tests.ClickItem(Converter.PictureSelection, Converter.PictureSelection.Items.IndexOf("x.jpg"))

        Answer("No")
        Converter.btnConvert.PerformClick()
        ' The converted file goes to RandomBG under the upper-cased base name with a BMP
        ' extension. Using releases the file so the constructor can delete it later.
        Using Saved = Image.FromFile(Path.Combine(RandomBG, "X.BMP"))
            Assert.Equal(Imaging.ImageFormat.Bmp, Saved.RawFormat)
            Assert.Equal(New Size(30, 20), Saved.Size)
        End Using
        Assert.True(Converter.Visible)

        Answer("Yes")
        Converter.btnConvert.PerformClick()
        Assert.False(Converter.Visible)
        Assert.True(My.MyProject.Forms.frmRD.Visible)
    End Sub

    <Fact>
    Public Sub ConvertWithNothingSelectedOrNoPreviewSavesNothing()
        Dim Converter = Open()

        ' No Answer is queued here, so the test also expects no dialog to open when nothing is
        ' selected.
        Converter.btnConvert.PerformClick()

        Assert.Empty(Directory.GetFiles(RandomBG))
        Assert.True(Converter.Visible)

        ' Selected without a click, the picture has no preview: the failure is told, not asked about.
        Converter.FileType.Text = "JPG"
        Converter.PictureSelection.SelectedIndex = Converter.PictureSelection.Items.IndexOf("x.jpg")
        Dim Buttons As String() = Nothing
        ' With no button named, the dialog is closed by setting its DialogResult, after its
        ' captions are recorded for the check below.
        Answer(Nothing, Sub(Dialog)
                            Buttons = Dialog.Controls.OfType(Of Button).Select(Function(Found) Found.Text).ToArray()
                            Dialog.DialogResult = DialogResult.OK
                        End Sub)
        Converter.btnConvert.PerformClick()

        Assert.Equal({"OK"}, Buttons)
        Assert.Empty(Directory.GetFiles(RandomBG))
        Assert.True(Converter.Visible)
    End Sub

End Class
