/*
 * Changes the desktop wallpaper on a timer to a random picture from a chosen folder tree, while
 * the form stays hidden behind a tray icon. On load it reads the folder, the interval in minutes
 * and a style code from a per-user registry key, writing defaults first if the key is missing.
 * Define_Settings then starts the timer and hides the form, and Get_Files fills ListBox1 with
 * image paths. Each tick, or either Change Now menu item, applies the style and takes one path out
 * of ListBox1 as the wallpaper, so the list works as a pool that refills when empty. Closing the
 * form writes the settings back.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.FileIO;

namespace Random_Desktop
{
    public partial class Form1
    {
        /// <summary>
        /// Folder that Get_Files scans, subfolders included; set from the registry on load or from
        /// the Browse dialog.
        /// </summary>
        private string Loc;
        /// <summary>
        /// Interval in minutes; Define_Settings turns it into timer milliseconds.
        /// </summary>
        private int Time;
        /// <summary>
        /// Style code read by ApplyStyle: 1 tile, 2 center, 3 stretch.
        /// </summary>
        private int WPStyle;
        private bool exists;
        private string REG_Location;
        private string REG_Time;

        private const int SPI_SETDESKWALLPAPER = 20;
        private const int SPIF_UPDATEINIFILE = 0x1;

        [DllImport("user32", EntryPoint = "SystemParametersInfoA", CharSet = CharSet.Ansi, ExactSpelling = true, SetLastError = true)]
        private static extern int SystemParametersInfo(int uAction, int uParam, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpvParam, int fuWinIni);
        public Form1()
        {
            // Handlers are attached before InitializeComponent so Form1_Load runs when the form
            // first loads.
            FormClosing += new FormClosingEventHandler(Form1_FormClosing);
            Load += new EventHandler(Form1_Load);
            Time = 1;
            exists = false;
            InitializeComponent();
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            Define_Settings();
        }

        public void Define_Settings()
        {
            // Throws FormatException for text that is not a whole number, so the timer and hiding
            // below are skipped.
            Time = Convert.ToInt32(Time_Limit.Text);

            Timer1.Enabled = true;
            // Worked example: Time 5 gives 300000 ms. Above 35791 minutes the product passes
            // int.MaxValue and checked throws OverflowException. Time 0 gives Interval 0, which
            // Timer rejects.
            Timer1.Interval = checked(Time * 60000);
            ShowInTaskbar = false;
            Hide();
            Visible = false;
            NotifyIcon1.Visible = true;
        }

        private void Button2_Click(object sender, EventArgs e)
        {
            FolderBrowserDialog folder = new FolderBrowserDialog();
            folder.RootFolder = System.Environment.SpecialFolder.Desktop;
            folder.ShowNewFolderButton = false;
            folder.Description = "Please select the folder that contains your pictures";
            // Cancel keeps the current location and list.
            if (folder.ShowDialog() != DialogResult.OK) return;
            Txt_Loc.Text = folder.SelectedPath;
            Loc = folder.SelectedPath;
            Get_Files();
        }

        public void Get_Files()
        {
            ListBox1.Items.Clear();

            // Matched against the uppercased text after the last dot, so "photo.Jpeg" matches
            // JPEG. Each entry is distinct, so a file is added at most once.
            var extensions = new ArrayList();
            extensions.Add("JPG");
            extensions.Add("JPEG");
            extensions.Add("JPE");
            extensions.Add("BMP");
            string Ext;
            foreach (string File in My.MyProject.Computer.FileSystem.GetFiles(Loc, SearchOption.SearchAllSubDirectories))
            {
                // With no dot in the path, InStrRev returns 0 and Mid returns the whole path,
                // which matches no entry.
                Ext = Strings.Mid(File, Strings.InStrRev(File, ".") + 1).ToUpper();
                foreach (var i in extensions)
                {
                    if (Ext.Equals(i))
                    {
                        ListBox1.Items.Add(File);
                    }
                }
            }
        }

        /// <summary>
        /// Also wired to both Change Now menu items, so a manual change runs the same steps.
        /// </summary>
        private void Timer1_Tick(object sender, EventArgs e)
        {
            try
            {
                // Disabling and later re-enabling restarts the countdown, so a manual change also
                // delays the next automatic one by a full interval.
                Timer1.Enabled = false;
                // The style values are written to the registry before the wallpaper is set, so the
                // SystemParametersInfo call below picks them up.
                ApplyStyle();
                var Gen = new Random();
                string wallpaper;
                // Next gives 0 to Count - 1. With an empty list it returns 0, and selecting index
                // 0 fails, which ends the tick in the catch below.
                int Rnd = Gen.Next(0, ListBox1.Items.Count);
                ListBox1.SelectedIndex = Rnd;
                wallpaper = ListBox1.SelectedItem.ToString();
                SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, ref wallpaper, SPIF_UPDATEINIFILE);
                My.MyProject.Computer.Registry.SetValue(@"HKEY_CURRENT_USER\Control Panel\Desktop", "WallPaper", ListBox1.SelectedItem.ToString());
                Timer1.Enabled = true;
                // Removing the shown path means no picture repeats until the pool is used up.
                // Example: with three files, three ticks show each one once, then Get_Files
                // refills the list.
                ListBox1.Items.Remove(ListBox1.SelectedItem);
                if (ListBox1.Items.Count == 0)
                {
                    Get_Files();
                }
            }
            catch (Exception)
            {
            }
        }

        private void NotifyIcon1_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            // This is the restore event, the user wants to view
            // the application so restore the normal values.
            Maxi();
        }

        /// <summary>
        /// Undoes what Define_Settings does to the form's visibility. The timer keeps running while
        /// the form is shown.
        /// </summary>
        private void Maxi()
        {
            ShowInTaskbar = true;
            Visible = true;
            NotifyIcon1.Visible = false;
        }

        private void Form1_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Closing applies the settings and saves them so the next start reads them; the form
            // then closes, which ends the program.
            Define_Settings();
            My.MyProject.Computer.Registry.SetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "Location", Loc);
            My.MyProject.Computer.Registry.SetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "Time", Time);
            My.MyProject.Computer.Registry.SetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "WPStyle", WPStyle);
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            this.Hide();
            ShowInTaskbar = false;
            Visible = false;

            try
            {
                if (My.MyProject.Computer.Registry.CurrentUser.OpenSubKey(@"Software\OBDEZA\RandomDesktop") != null)
                {
                    exists = true;
                }
            }
            finally
            {
                My.MyProject.Computer.Registry.CurrentUser.Close();
            }

            // Default time is 1 and default style is 2 (center). The read below falls back to 3
            // (stretch) only if the key exists but its WPStyle value is missing.
            if (exists == false)
            {
                My.MyProject.Computer.Registry.SetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "Location", My.MyProject.Computer.FileSystem.SpecialDirectories.MyPictures);
                My.MyProject.Computer.Registry.SetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "Time", 1);
                My.MyProject.Computer.Registry.SetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "WPStyle", 2);
            }

            //Gets the previous values for the location of the images and the time
            REG_Location = Conversions.ToString(My.MyProject.Computer.Registry.GetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "Location", My.MyProject.Computer.FileSystem.SpecialDirectories.MyPictures));
            REG_Time = Conversions.ToString(My.MyProject.Computer.Registry.GetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "Time", 1));
            WPStyle = Conversions.ToInteger(My.MyProject.Computer.Registry.GetValue(@"HKEY_CURRENT_USER\Software\OBDEZA\RandomDesktop", "WPStyle", 3));
            // Runs before the radio buttons are used, so the saved style is checked in the form
            // from the start.
            ApplyStyle();

            //Loads them
            Loc = REG_Location;
            Txt_Loc.Text = REG_Location;
            Time_Limit.Text = REG_Time;
            Time = Conversions.ToInteger(REG_Time);

            //Initiates the program
            Define_Settings();
            Get_Files();

            Microsoft.Win32.RegistryKey Key = My.MyProject.Computer.Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Windows\CurrentVersion\Run", true);
            // A missing Run entry returns "False", so the menu check shows whether any "Random
            // Desktop" startup value exists.
            if (Conversions.ToString(Key.GetValue("Random Desktop", "False")) != "False")
            {
                LOS.Checked = true;
            }
        }

        private void LOS_Click(object sender, EventArgs e)
        {
            if (!LOS.Checked)
            {
                // The executable path is quoted so that a path with spaces is read as one command
                // at sign-in.
                My.MyProject.Computer.Registry.SetValue(@"HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "Random Desktop", "\"" + Application.ExecutablePath + "\"");
                LOS.Checked = true;
            }
            else
            {
                Microsoft.Win32.RegistryKey Key = My.MyProject.Computer.Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Windows\CurrentVersion\Run", true);
                Key.DeleteValue("Random Desktop");
                LOS.Checked = false;
            }
        }

        private void ApplyStyle()
        {
            // Writes under HKCU\Control Panel\Desktop. A WPStyle outside 1 to 3 matches no case,
            // so the registry values are left unchanged and no radio button is checked.
            var WallPaperStyle = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel").OpenSubKey("Desktop", true);
            switch (WPStyle)
            {
                case 1: // Tile
                    {
                        WallPaperStyle.SetValue("TileWallpaper", "1");
                        WallPaperStyle.SetValue("WallpaperStyle", "0");
                        rdTile.Checked = true;
                        break;
                    }

                case 2: // Center
                    {
                        WallPaperStyle.SetValue("TileWallpaper", "0");
                        WallPaperStyle.SetValue("WallpaperStyle", "0");
                        rdCenter.Checked = true;
                        break;
                    }

                case 3: // Stretch
                    {
                        WallPaperStyle.SetValue("TileWallpaper", "0");
                        WallPaperStyle.SetValue("WallpaperStyle", "2");
                        rdStretch.Checked = true;
                        break;
                    }
            }
        }

        /// <summary>
        /// The choice is held until the next tick or close calls ApplyStyle; it is not applied at
        /// once.
        /// </summary>
        private void rdTile_Click(object sender, EventArgs e)
        {
            WPStyle = 1;
        }

        private void rdCenter_Click(object sender, EventArgs e)
        {
            WPStyle = 2;
        }

        private void rdStretch_Click(object sender, EventArgs e)
        {
            WPStyle = 3;
        }

        private void CTM_Open_Click(object sender, EventArgs e)
        {
            Maxi();
        }
    }
}
