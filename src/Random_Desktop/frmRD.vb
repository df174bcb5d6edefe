' Lists the image files in a RandomBG folder under the user's Pictures folder, previews a clicked
' one, and sets a randomly picked one as the desktop wallpaper through Wallpaper, using the style
' chosen in the combo box. The list box is the shared source of truth: load, Next and the
' Slideshow timer each draw a 1-based number, select that row, read its text into FILE and join it
' to DIR. Play toggles two timers. Slideshow changes the wallpaper every chosen number of minutes,
' while Countdown counts a seconds value down for the title bar.
Imports Random_Desktop

Namespace Random_Desktop
Public Class frmRD

    ''' <summary>
    ''' Holds the bare file name of the current pick, without the folder, and is also the loop
    ''' variable in load.
    ''' </summary>
    Dim FILE As String
    Dim Delete As Byte

    ''' <summary>
    ''' The trailing separator lets file names be appended directly.
    ''' </summary>
    Dim DIR As String = My.Computer.FileSystem.SpecialDirectories.MyPictures & IO.Path.DirectorySeparatorChar & "RandomBG" & IO.Path.DirectorySeparatorChar

    ''' <summary>
    ''' 0 means the slideshow is stopped and 1 means it is running; only btnPlay_Click flips it.
    ''' </summary>
    Dim SS As Byte = 0
    Dim IntervalSS As Integer
    ''' <summary>
    ''' The 1-based row of the last random pick, kept so the next pick can be compared with it.
    ''' </summary>
    Dim RandomImage As Integer
    Dim CurrentImage As Integer

    Dim Max As Integer
    Dim Counter As Integer
    ''' <summary>
    ''' Speed keeps the starting value of Counter so Countdown can restart from it.
    ''' </summary>
    Dim Speed As Integer
    ''' <summary>
    ''' When 1, Countdown_Tick writes the remaining count into the title bar.
    ''' </summary>
    Dim Switch As Byte = 0

    Private Sub frmRD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A first start has no RandomBG yet; this leaves an existing one as it is.
        My.Computer.FileSystem.CreateDirectory(DIR)

        For Each FILE In My.Computer.FileSystem.GetFiles(DIR)

            PictureSelection.Items.Add(My.Computer.FileSystem.GetFileInfo(FILE).Name)

        Next

        styleComboBox.DataSource = [Enum].GetNames(GetType(Wallpaper.Style))
        ' The enum value is used as a list position, so this relies on Stretched's value matching
        ' its place in the name list.
        styleComboBox.SelectedIndex = Wallpaper.Style.Stretched

        Try

            Max = PictureSelection.Items.Count
            ' With an empty folder, Max is 0 and the pick is 1, so the selection below throws and
            ' the empty Catch skips the preview and the wallpaper.
            RandomImage = GetRandomNumber(1, Max)

            ' Converts the 1-based pick to the list box's 0-based index.
            PictureSelection.SelectedIndex = RandomImage - 1

            ' Show image in the picturebox
            FILE = PictureSelection.Text
            Preview.Image = Image.FromFile(DIR & FILE)

            ' Generate random wallpaper
            Dim Bg As New Wallpaper
            Bg.SetWallpaper(DIR & FILE, [Enum].Parse(GetType(Wallpaper.Style), styleComboBox.Text))

        Catch Ex As Exception

        End Try

    End Sub

    Private Sub PictureSelection_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureSelection.MouseClick

        Try

            FILE = PictureSelection.Text
            Dim Shown As Image = Preview.Image
            Preview.Image = Image.FromFile(DIR & FILE)
            ' Image.FromFile keeps its file open until the image is disposed, so the old preview
            ' is released only after the new one is shown.
            If Shown IsNot Nothing Then Shown.Dispose()

        Catch Ex As Exception

        End Try


    End Sub

    'Delete
    Private Sub PictureSelection_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureSelection.MouseDoubleClick

        ' Removes the entry from the list only; the file stays on disk and reappears after
        ' Refresh.
        PictureSelection.Items.Remove(PictureSelection.SelectedItem)

    End Sub

    Private Sub btnBackround_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackround.Click

        Dim Bg As New Wallpaper
        Bg.SetWallpaper(DIR & FILE, [Enum].Parse(GetType(Wallpaper.Style), styleComboBox.Text))

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        PictureSelection.Items.Clear()

        For Each Picture As String In My.Computer.FileSystem.GetFiles(DIR)

            PictureSelection.Items.Add(My.Computer.FileSystem.GetFileInfo(Picture).Name)

        Next

    End Sub

    Private Function GetRandomNumber(ByVal vnMinimumNumber As Integer, _
    ByVal vnMaximumNumber As Integer)

        ' Reseeds from the system timer on every call.
        Randomize()

        ' Gives min..max inclusive; for 1 and 5, Int(5*Rnd()+1) lies in 1 to 5.
        Return CInt(Int((vnMaximumNumber - vnMinimumNumber + 1) * Rnd() + vnMinimumNumber))

    End Function

    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click


        If SS = 0 Then

            ' ImageTime is read as minutes; 2 gives 120 here and 120000 ms below.
            Counter = ImageTime.Value * 60
            Speed = ImageTime.Value * 60


            IntervalSS = ImageTime.Value * 60000
            Slideshow.Interval = IntervalSS

            Countdown.Enabled = True
            Slideshow.Enabled = True

            ' Locks interval and style while the slideshow runs.
            ImageTime.Enabled = False
            btnBackround.Enabled = False
            styleComboBox.Enabled = False

            btnPlay.Text = "Stop"
            SS = 1

        ElseIf SS = 1 Then

            Slideshow.Enabled = False
            Countdown.Enabled = False

            ImageTime.Enabled = True
            btnBackround.Enabled = True
            styleComboBox.Enabled = True

            btnPlay.Text = "Play"
            SS = 0

        End If

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Try

            Max = PictureSelection.Items.Count
            CurrentImage = RandomImage
            RandomImage = GetRandomNumber(1, Max)

            ' A repeated pick returns without any change, so a click can do nothing; with one
            ' image, every pick repeats.
            If RandomImage = CurrentImage Then Exit Sub
            PictureSelection.SelectedIndex = RandomImage - 1

            FILE = PictureSelection.Text

            ' Generate random wallpaper
            Dim Bg As New Wallpaper
            Bg.SetWallpaper(DIR & FILE, [Enum].Parse(GetType(Wallpaper.Style), styleComboBox.Text))

        Catch Ex As Exception

        End Try

    End Sub

    Private Sub Slideshow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slideshow.Tick

        Try

            Max = PictureSelection.Items.Count
            CurrentImage = RandomImage
            RandomImage = GetRandomNumber(1, Max)

            ' A repeated pick skips this tick, leaving the wallpaper unchanged until the next
            ' interval.
            If RandomImage = CurrentImage Then Exit Sub
            PictureSelection.SelectedIndex = RandomImage - 1

            FILE = PictureSelection.Text

            ' Generate random wallpaper
            Dim Bg As New Wallpaper
            Bg.SetWallpaper(DIR & FILE, [Enum].Parse(GetType(Wallpaper.Style), styleComboBox.Text))

        Catch Ex As Exception

        End Try

    End Sub

    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click

        frmConverter.Show()
        ' Hides rather than closes, so this form keeps its state.
        Me.Hide()

    End Sub

    Private Sub Countdown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Countdown.Tick
        Counter = Counter - 1

        If Switch = 1 Then

            If Counter > 1 Then
                Me.Text = "(" & Counter & " Seconds Remaining)"
            ElseIf Counter = 1 Then
                Me.Text = "(" & Counter & " Second Remaining)"
            ElseIf Counter = 0 Then
                Me.Text = "(" & Counter & " Seconds Remaining)"
            End If

        End If

        ' Restarts the cycle, so for Speed 120 the title shows 119 down to 0, then counting
        ' resumes from 120.
        If Counter = 0 Then Counter = Speed
    End Sub

    Private Sub CountdownSwitch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountdownSwitch.CheckedChanged
        If CountdownSwitch.Checked = True Then
            Switch = 1
        Else
            Switch = 0
            ' Switching off replaces the countdown text with the plain title.
            Me.Text = " Random Desktop"
        End If
    End Sub
End Class
End Namespace
