/*
 * Drives Form1 through its own controls against the real current-user registry, the My Pictures
 * folder and the file under HOME named .wallpaper, then checks what it wrote. The constructor
 * wipes all three before each test, and parallel runs are off because every test shares this
 * state. A button that opens a modal dialog blocks inside PerformClick, so Answer is always armed
 * first and closes the dialog from the message loop.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.Win32;
using Random_Desktop;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class Form1Tests
{
    const string Settings = @"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop";
    const string Run = @"Software\Microsoft\Windows\CurrentVersion\Run";
    static readonly string MyPictures = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures);
    static readonly string Other = Path.Combine(MyPictures, "Other");
    static readonly string Recorded = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".wallpaper");
    /// <summary>
    /// Mixed-case extensions and one picture in a subfolder; the constructor also adds e.png and
    /// f.txt, which the tests expect never to be listed.
    /// </summary>
    static readonly string[] Pictures = { "a.jpg", Path.Combine("Other", "b.JPEG"), "c.jpe", "d.Bmp" };

    public Form1Tests()
    {
        // Deleting the whole folder keeps files left by an earlier test out of the list.
        if (Directory.Exists(MyPictures)) Directory.Delete(MyPictures, true);
        Directory.CreateDirectory(Other);
        foreach (var name in Pictures.Concat(new[] { "e.png", "f.txt" }))
            File.WriteAllText(Path.Combine(MyPictures, name), "");
        // Passing false means a missing key or value raises no error on a clean machine.
        Registry.CurrentUser.DeleteSubKeyTree(@"Software\OBDEZA", false);
        Registry.CurrentUser.OpenSubKey(Run, true).DeleteValue("Random Desktop", false);
        File.Delete(Recorded);
    }

    // Creates and shows the window as Program.Main does.
    static Form1 Start()
    {
        var form = new Form1();
        form.Show();
        return form;
    }

    /// <summary>
    /// Sorted so that comparisons do not depend on the order the form lists files in.
    /// </summary>
    static string[] Listed(Form1 form) => form.ListBox1.Items.Cast<string>().OrderBy(name => name).ToArray();

    /// <summary>
    /// Turns names into sorted full paths, e.g. "a.jpg" becomes MyPictures joined with a.jpg.
    /// </summary>
    static string[] InMyPictures(params string[] names) => names.Select(name => Path.Combine(MyPictures, name)).OrderBy(name => name).ToArray();

    static object Desktop(string name) => Registry.GetValue(@"HKEY_CURRENT_USER\Control Panel\Desktop", name, null);

    // Calls a handler of the form that has no public trigger, as Windows would.
    static void Raise(Form1 form, string handler, EventArgs e) =>
        typeof(Form1).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { null, e });

    // Answers the next modal dialog as a user would: does choose in it, then clicks the button.
    static void Answer(string button, Action<Form> choose = null)
    {
        // This timer ticks through the message loop that ShowDialog keeps pumping, so it fires
        // while PerformClick is still blocked.
        var timer = new Timer { Interval = 100 };
        timer.Tick += (sender, e) =>
        {
            var dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(form => form.Modal);
            if (dialog == null) return;
            // Stopping at once makes each Answer close exactly one dialog.
            timer.Stop();
            choose?.Invoke(dialog);
            // First throws if no button has that text.
            dialog.Controls.OfType<Button>().First(found => found.Text == button).PerformClick();
        };
        timer.Start();
    }

    // Picks the folder Other in My Pictures from the dialog's tree, which starts at the desktop.
    static void ChooseOther(Form dialog)
    {
        var tree = dialog.Controls.OfType<TreeView>().Single();
        var node = tree.Nodes[0];
        // Each step expands the current node and then takes the one child with that text; Single
        // throws on none or several.
        foreach (var step in new[] { "Personal", "Pictures", "Other" })
        {
            node.Expand();
            node = node.Nodes.Cast<TreeNode>().Single(child => child.Text == step);
        }
        tree.SelectedNode = node;
    }

    [Fact]
    public void FirstStartWritesDefaultsAndListsThePictures()
    {
        // A Run entry already present should show as a checked LOS at start.
        Registry.CurrentUser.OpenSubKey(Run, true).SetValue("Random Desktop", "\"Tray.exe\"");

        var form = Start();

        Assert.Equal(MyPictures, Registry.GetValue(Settings, "Location", null));
        // The default of 1 minute becomes the 60000 ms interval checked in the next test.
        Assert.Equal(1, Registry.GetValue(Settings, "Time", null));
        Assert.Equal(2, Registry.GetValue(Settings, "WPStyle", null));
        Assert.Equal(MyPictures, form.Txt_Loc.Text);
        Assert.Equal(InMyPictures(Pictures), Listed(form));
        Assert.True(form.rdCenter.Checked);
        // The centered style is stored as TileWallpaper "0" and WallpaperStyle "0".
        Assert.Equal(new object[] { "0", "0" }, new[] { Desktop("TileWallpaper"), Desktop("WallpaperStyle") });
        Assert.True(form.Timer1.Enabled);
        Assert.True(form.NotifyIcon1.Visible);
        Assert.True(form.LOS.Checked);
    }

    [Fact]
    public void OkTakesTheMinutesAndHidesToTheTray()
    {
        var form = Start();

        form.Time_Limit.Text = "abc";
        // "abc" is not a number, so the click throws and the interval stays 60000.
        Assert.Throws<FormatException>(() => form.Button1.PerformClick());
        Assert.Equal(60000, form.Timer1.Interval);

        form.Time_Limit.Text = "3";
        form.Button1.PerformClick();
        // 3 minutes × 60000 ms = 180000.
        Assert.Equal(180000, form.Timer1.Interval);
        Assert.False(form.Visible);
        Assert.True(form.NotifyIcon1.Visible);
    }

    [Fact]
    public void BrowseListsTheChosenFolder()
    {
        var form = Start();

        Answer("Cancel");
        form.Button2.PerformClick();
        Assert.Equal(MyPictures, form.Txt_Loc.Text);
        Assert.Equal(InMyPictures(Pictures), Listed(form));

        Answer("OK", ChooseOther);
        form.Button2.PerformClick();

        Assert.Equal(Other, form.Txt_Loc.Text);
        Assert.Equal(InMyPictures(Path.Combine("Other", "b.JPEG")), Listed(form));
    }

    [Fact]
    public void ChangeSetsAListedPictureAndTakesItOff()
    {
        var form = Start();

        // Fires the change directly instead of waiting a minute for the timer.
        Raise(form, "Timer1_Tick", EventArgs.Empty);
        // TrimEnd drops a trailing line break so the path compares exactly.
        var wallpaper = File.ReadAllText(Recorded).TrimEnd();
        Assert.Contains(wallpaper, InMyPictures(Pictures));
        Assert.Equal(wallpaper, Desktop("WallPaper"));
        Assert.DoesNotContain(wallpaper, Listed(form));

        form.TS_Change_Now.PerformClick();
        form.CTM_Change_Now.PerformClick();
        // Four pictures minus three changes leaves one.
        Assert.Single(form.ListBox1.Items);
        form.TS_Change_Now.PerformClick();
        // Taking the last picture is expected to bring all four back into the list.
        Assert.Equal(InMyPictures(Pictures), Listed(form));
    }

    [Fact]
    public void TrayDoubleClickAndOpenRestoreTheWindow()
    {
        var form = Start();
        form.Button1.PerformClick();

        // A left-button event with a click count of 2 stands in for the double-click.
        Raise(form, "NotifyIcon1_MouseDoubleClick", new MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0));
        Assert.True(form.Visible);
        Assert.False(form.NotifyIcon1.Visible);

        form.Button1.PerformClick();
        form.CTM_Open.PerformClick();
        Assert.True(form.Visible);
        Assert.False(form.NotifyIcon1.Visible);
    }

    [Fact]
    public void LoadOnStartupAddsAndRemovesTheRunEntry()
    {
        var form = Start();

        form.LOS.PerformClick();
        // The Run value is the executable path wrapped in quotes.
        Assert.Equal("\"" + Application.ExecutablePath + "\"", Registry.CurrentUser.OpenSubKey(Run).GetValue("Random Desktop"));
        Assert.True(form.LOS.Checked);

        form.LOS.PerformClick();
        Assert.Null(Registry.CurrentUser.OpenSubKey(Run).GetValue("Random Desktop"));
        Assert.False(form.LOS.Checked);
    }

    [Fact]
    public void StyleAppliesAtTheNextChange()
    {
        var form = Start();

        form.rdTile.PerformClick();
        form.TS_Change_Now.PerformClick();
        // Tile is written only at a change, as "1" and "0"; stretch below becomes "0" and "2".
        Assert.Equal(new object[] { "1", "0" }, new[] { Desktop("TileWallpaper"), Desktop("WallpaperStyle") });

        form.rdStretch.PerformClick();
        form.TS_Change_Now.PerformClick();
        Assert.Equal(new object[] { "0", "2" }, new[] { Desktop("TileWallpaper"), Desktop("WallpaperStyle") });
    }

    [Fact]
    public void CloseSavesTheSettingsForTheNextStart()
    {
        var form = Start();
        Answer("OK", ChooseOther);
        form.Button2.PerformClick();
        form.Time_Limit.Text = "5";
        form.rdTile.PerformClick();

        form.Close();
        // Closing stores the folder, the minutes as a number, and 1 for tile, where center was 2.
        Assert.Equal(new object[] { Other, 5, 1 }, new[] { "Location", "Time", "WPStyle" }.Select(name => Registry.GetValue(Settings, name, null)));

        form = Start();
        Assert.Equal(Other, form.Txt_Loc.Text);
        Assert.Equal("5", form.Time_Limit.Text);
        // The reloaded 5 minutes gives 5 × 60000 = 300000 ms.
        Assert.Equal(300000, form.Timer1.Interval);
        Assert.True(form.rdTile.Checked);
    }
}
