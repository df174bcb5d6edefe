<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests program 1's main window. Each test starts with an empty RandomBG, no recorded wallpaper
''' and no cached forms, and then adds the pictures it needs.
''' </summary>
Public Class Program1Tests

    ''' <summary>
    ''' The folder the main window lists and draws pictures from.
    ''' </summary>
    Shared ReadOnly RandomBG As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), "RandomBG")
    ''' <summary>
    ''' The tests treat this file as holding the path of the last wallpaper set. A test deletes it
    ''' after Start so that only the action under test can recreate it.
    ''' </summary>
    Shared ReadOnly Recorded As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".wallpaper")

    Public Sub New()
        If Directory.Exists(RandomBG) Then Directory.Delete(RandomBG, True)
        Directory.CreateDirectory(RandomBG)
        File.Delete(Recorded)
        My.MyProject.Forms.frmRD = Nothing
        My.MyProject.Forms.frmConverter = Nothing
    End Sub

    ' The width tells the pictures apart in Preview.
    Public Shared Sub AddPicture(name As String, width As Integer)
        Using Picture As New Bitmap(width, 20)
            Picture.Save(Path.Combine(RandomBG, name), Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    Shared Function Names(list As ListBox) As Object()
        ' Sorting makes the checks independent of the order in which the list was filled.
        Return list.Items.Cast(Of Object).OrderBy(Function(Name) Name).ToArray()
    End Function

    Shared Function DesktopValue(name As String) As Object
        ' Reads the layout strings that SetWallpaper writes, such as "2" for WallpaperStyle.
        Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop").GetValue(name)
    End Function

    ' Starts program 1 the way My.MyApplication does: its main form, shown.
    Shared Function Start() As frmRD
        Dim App As New My.MyApplication()
        ' OnCreateMainForm and MainForm are protected, so reflection builds the main form without
        ' Run and its message loop. Show then raises Load, which fills the list and sets a
        ' picture.
        GetType(My.MyApplication).GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App, Nothing)
        Dim Main As frmRD = GetType(My.MyApplication).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(App)
        Main.Show()
        Return Main
    End Function

    ' Raises a control's or timer's event as Windows would, through its protected On... method.
    Shared Sub Raise(target As Object, method As String, e As EventArgs)
        ' NonPublic Or Instance finds the protected On... methods. The method is chosen by name
        ' and by the runtime type of e, so e must match the handler's parameter.
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Shared Sub ClickItem(list As ListBox, index As Integer, Optional clicks As Integer = 1)
        ' The selection is set before the click is raised, because the click handlers read the
        ' selected item.
        list.SelectedIndex = index
        Raise(list, If(clicks = 1, "OnMouseClick", "OnMouseDoubleClick"), New MouseEventArgs(MouseButtons.Left, clicks, 0, 0, 0))
    End Sub

    ' A draw may repeat the last one and change nothing, so this draws until the stand-in records a change.
    Shared Function DrawUntilRecorded(draw As Action) As String
        ' There are 50 tries at 20 ms apiece, so a little over a second in all. The function
        ' returns Nothing if no change was recorded, which fails the caller's Assert.Equal.
        For Attempt = 1 To 50
            draw()
            ' TrimEnd drops any trailing line break after the recorded path.
            If File.Exists(Recorded) Then Return File.ReadAllText(Recorded).TrimEnd()
            Threading.Thread.Sleep(20)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub StartListsAndSetsARandomPictureStretched()
        AddPicture("a.jpg", 30)
        AddPicture("b.jpg", 40)
        AddPicture("c.jpg", 50)

        Dim Main = Start()

        Assert.Equal(New Object() {"a.jpg", "b.jpg", "c.jpg"}, Names(Main.PictureSelection))
        ' Stretched is the default style, so Start writes TileWallpaper 0 and WallpaperStyle 2.
        Assert.Equal("Stretched", Main.styleComboBox.Text)
        Dim Selected As String = Main.PictureSelection.Text
        ' Widths 30, 40 and 50 tell which file Preview shows.
        Assert.Equal(Image.FromFile(Path.Combine(RandomBG, Selected)).Width, Main.Preview.Image.Width)
        Assert.Equal(Path.Combine(RandomBG, Selected), File.ReadAllText(Recorded).TrimEnd())
        Assert.Equal("0", DesktopValue("TileWallpaper"))
        Assert.Equal("2", DesktopValue("WallpaperStyle"))
    End Sub

    <Fact>
    Public Sub StartWithEmptyRandomBGLeavesTheWallpaper()
        ' On a first start RandomBG does not exist yet.
        Directory.Delete(RandomBG)
        Dim Main = Start()

        Assert.True(Main.Visible)
        Assert.Empty(Main.PictureSelection.Items)
        ' With no pictures to draw, no wallpaper is set.
        Assert.False(File.Exists(Recorded))
    End Sub

    <Theory>
    <InlineData("Tiled", "1", "0")>
    <InlineData("Centered", "0", "0")>
    Public Sub SetBackgroundSetsTheClickedPictureInTheChosenStyle(style As String, tile As String, wallpaperStyle As String)
        AddPicture("a.jpg", 30)
        AddPicture("b.jpg", 40)
        Dim Main = Start()
        File.Delete(Recorded)

        Main.styleComboBox.Text = style
        ' A real click is raised, not just a selection, because the picture to set comes from the
        ' last click.
        ClickItem(Main.PictureSelection, Main.PictureSelection.Items.IndexOf("b.jpg"))
        Main.btnBackround.PerformClick()

        Assert.Equal(Path.Combine(RandomBG, "b.jpg"), File.ReadAllText(Recorded).TrimEnd())
        Assert.Equal(tile, DesktopValue("TileWallpaper"))
        Assert.Equal(wallpaperStyle, DesktopValue("WallpaperStyle"))
    End Sub

    <Fact>
    Public Sub ClickingAPictureShowsItInPreview()
        AddPicture("a.jpg", 30)
        AddPicture("b.jpg", 40)
        Dim Main = Start()

        ClickItem(Main.PictureSelection, Main.PictureSelection.Items.IndexOf("a.jpg"))
        Assert.Equal(30, Main.Preview.Image.Width)
        ClickItem(Main.PictureSelection, Main.PictureSelection.Items.IndexOf("b.jpg"))
        Assert.Equal(40, Main.Preview.Image.Width)
    End Sub

    <Fact>
    Public Sub DoubleClickRemovesFromListAndRefreshListsAgain()
        AddPicture("a.jpg", 30)
        AddPicture("b.jpg", 40)
        Dim Main = Start()
        Dim Started = File.ReadAllText(Recorded).TrimEnd()

        ClickItem(Main.PictureSelection, Main.PictureSelection.Items.IndexOf("b.jpg"), 2)
        Assert.Equal(New Object() {"a.jpg"}, Main.PictureSelection.Items.Cast(Of Object).ToArray())
        ' Removing a picture from the list leaves the file on disk, which is why Refresh brings
        ' b.jpg back.
        Assert.True(File.Exists(Path.Combine(RandomBG, "b.jpg")))

        AddPicture("c.jpg", 50)
        Main.btnRefresh.PerformClick()
        Assert.Equal(New Object() {"a.jpg", "b.jpg", "c.jpg"}, Names(Main.PictureSelection))

        ' With no picture clicked since, Set Background sets the one drawn at start.
        Main.btnBackround.PerformClick()
        Assert.Equal(Started, File.ReadAllText(Recorded).TrimEnd())
    End Sub

    <Fact>
    Public Sub NextSetsTheDrawnPictureAndARepeatChangesNothing()
        AddPicture("a.jpg", 30)
        AddPicture("b.jpg", 40)
        AddPicture("c.jpg", 50)
        Dim Main = Start()
        File.Delete(Recorded)

        Dim Drawn = DrawUntilRecorded(Sub() Main.btnNext.PerformClick())
        ' The drawn picture also becomes the list's selected item.
        Assert.Equal(Path.Combine(RandomBG, Main.PictureSelection.Text), Drawn)

        ' With one picture every draw repeats the last.
        Directory.Delete(RandomBG, True)
        Directory.CreateDirectory(RandomBG)
        AddPicture("a.jpg", 30)
        Main.btnRefresh.PerformClick()
        ' The first Next after Refresh may record a change. Deleting the record afterwards checks
        ' only the repeat.
        Main.btnNext.PerformClick()
        File.Delete(Recorded)
        Main.btnNext.PerformClick()
        Assert.False(File.Exists(Recorded))
    End Sub

    <Fact>
    Public Sub PlayRunsTheSlideshowAndStopUndoesIt()
        AddPicture("a.jpg", 30)
        AddPicture("b.jpg", 40)
        Dim Main = Start()
        File.Delete(Recorded)

        ' ImageTime is in minutes: 2 × 60 × 1000 gives the 120000 ms interval.
        Main.ImageTime.Value = 2
        Main.btnPlay.PerformClick()
        Assert.Equal(120000, Main.Slideshow.Interval)
        Assert.True(Main.Slideshow.Enabled And Main.Countdown.Enabled)
        Assert.False(Main.ImageTime.Enabled Or Main.styleComboBox.Enabled Or Main.btnBackround.Enabled)
        Assert.Equal("Stop", Main.btnPlay.Text)
        ' Raising OnTick draws the way a slideshow tick would, without waiting two minutes.
        Dim Drawn = DrawUntilRecorded(Sub() Raise(Main.Slideshow, "OnTick", EventArgs.Empty))
        Assert.Equal(Path.Combine(RandomBG, Main.PictureSelection.Text), Drawn)

        Main.btnPlay.PerformClick()
        Assert.False(Main.Slideshow.Enabled Or Main.Countdown.Enabled)
        Assert.True(Main.ImageTime.Enabled And Main.styleComboBox.Enabled And Main.btnBackround.Enabled)
        Assert.Equal("Play", Main.btnPlay.Text)
    End Sub

    <Fact>
    Public Sub CountdownShowsTheSecondsAndStartsOver()
        Dim Main = Start()
        ' Each call raises Countdown's tick the given number of times.
        Dim Tick = Sub(times As Integer)
                       For Each Time In Enumerable.Range(1, times)
                           Raise(Main.Countdown, "OnTick", EventArgs.Empty)
                       Next
                   End Sub
        ' Start runs with an empty RandomBG, so Play starts the timers without any picture to set.
        Main.btnPlay.PerformClick()
        Main.CountdownSwitch.Checked = True

        ' The count runs 59 down to 0 over 60 ticks, and the 61st tick shows 59 again. The unit is
        ' singular only at 1.
        Tick(1)
        Assert.Equal("(59 Seconds Remaining)", Main.Text)
        Tick(58)
        Assert.Equal("(1 Second Remaining)", Main.Text)
        Tick(1)
        Assert.Equal("(0 Seconds Remaining)", Main.Text)
        Tick(1)
        Assert.Equal("(59 Seconds Remaining)", Main.Text)

        Main.CountdownSwitch.Checked = False
        ' Turning the display off restores the title, leading space included.
        Assert.Equal(" Random Desktop", Main.Text)
        ' Hidden, the countdown still starts over at zero.
        Tick(60)
        Main.CountdownSwitch.Checked = True
        Tick(1)
        ' After the 61st tick the count stood at 59. Sixty hidden ticks take it down to 0 and back
        ' to 59, so the next tick shows 58.
        Assert.Equal("(58 Seconds Remaining)", Main.Text)
    End Sub

    <Fact>
    Public Sub ConverterHidesTheMainWindowUntilItCloses()
        Dim Main = Start()

        Main.btnConvert.PerformClick()
        ' Opening the converter hides the main window, and closing the converter shows it again.
        Assert.False(Main.Visible)
        Assert.True(My.MyProject.Forms.frmConverter.Visible)

        My.MyProject.Forms.frmConverter.Close()
        Assert.True(Main.Visible)
    End Sub

End Class
