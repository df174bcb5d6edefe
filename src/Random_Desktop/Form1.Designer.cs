namespace Random_Desktop
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Form1 : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components;
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        //Required by the Windows Form Designer

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
            this.Label1 = new System.Windows.Forms.Label();
            this.Button1 = new System.Windows.Forms.Button();
            this.Button1.Click += new System.EventHandler(this.Button1_Click);
            this.Button2 = new System.Windows.Forms.Button();
            this.Button2.Click += new System.EventHandler(this.Button2_Click);
            this.Label2 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.Txt_Loc = new System.Windows.Forms.TextBox();
            this.Timer1 = new System.Windows.Forms.Timer(this.components);
            this.Timer1.Tick += new System.EventHandler(this.Timer1_Tick);
            this.Time_Limit = new System.Windows.Forms.TextBox();
            this.NotifyIcon1 = new System.Windows.Forms.NotifyIcon(this.components);
            this.NotifyIcon1.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.NotifyIcon1_MouseDoubleClick);
            this.ContextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.CTM_Change_Now = new System.Windows.Forms.ToolStripMenuItem();
            this.CTM_Change_Now.Click += new System.EventHandler(this.Timer1_Tick);
            this.ToolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.CTM_Open = new System.Windows.Forms.ToolStripMenuItem();
            this.CTM_Open.Click += new System.EventHandler(this.CTM_Open_Click);
            this.MenuStrip1 = new System.Windows.Forms.MenuStrip();
            this.ToolsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.LOS = new System.Windows.Forms.ToolStripMenuItem();
            this.LOS.Click += new System.EventHandler(this.LOS_Click);
            this.TS_Change_Now = new System.Windows.Forms.ToolStripMenuItem();
            this.TS_Change_Now.Click += new System.EventHandler(this.Timer1_Tick);
            this.ListBox1 = new System.Windows.Forms.ListBox();
            this.rdCenter = new System.Windows.Forms.RadioButton();
            this.rdCenter.Click += new System.EventHandler(this.rdCenter_Click);
            this.rdTile = new System.Windows.Forms.RadioButton();
            this.rdTile.Click += new System.EventHandler(this.rdTile_Click);
            this.rdStretch = new System.Windows.Forms.RadioButton();
            this.rdStretch.Click += new System.EventHandler(this.rdStretch_Click);
            this.ContextMenuStrip1.SuspendLayout();
            this.MenuStrip1.SuspendLayout();
            this.SuspendLayout();
            //
            //Label1
            //
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(4, 37);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(277, 13);
            this.Label1.TabIndex = 1;
            this.Label1.Text = "Please choose how often you would like a new wallpaper";
            //
            //Button1
            //
            this.Button1.Location = new System.Drawing.Point(206, 180);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(75, 23);
            this.Button1.TabIndex = 3;
            this.Button1.Text = "OK";
            this.Button1.UseVisualStyleBackColor = true;
            //
            //Button2
            //
            this.Button2.Location = new System.Drawing.Point(206, 139);
            this.Button2.Name = "Button2";
            this.Button2.Size = new System.Drawing.Size(75, 23);
            this.Button2.TabIndex = 4;
            this.Button2.Text = "Browse";
            this.Button2.UseVisualStyleBackColor = true;
            //
            //Label2
            //
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(58, 71);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(44, 13);
            this.Label2.TabIndex = 5;
            this.Label2.Text = "Minutes";
            //
            //Label3
            //
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(4, 104);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(210, 13);
            this.Label3.TabIndex = 6;
            this.Label3.Text = "Please choose the location of your pictures";
            //
            //Txt_Loc
            //
            this.Txt_Loc.Location = new System.Drawing.Point(7, 141);
            this.Txt_Loc.Name = "Txt_Loc";
            this.Txt_Loc.Size = new System.Drawing.Size(193, 20);
            this.Txt_Loc.TabIndex = 7;
            //
            //Timer1
            //
            this.Timer1.Interval = 10000;
            //
            //Time_Limit
            //
            this.Time_Limit.Location = new System.Drawing.Point(7, 68);
            this.Time_Limit.Name = "Time_Limit";
            this.Time_Limit.Size = new System.Drawing.Size(45, 20);
            this.Time_Limit.TabIndex = 9;
            this.Time_Limit.Text = "1";
            //
            //NotifyIcon1
            //
            this.NotifyIcon1.ContextMenuStrip = this.ContextMenuStrip1;
            this.NotifyIcon1.Icon = ((System.Drawing.Icon)(resources.GetObject("NotifyIcon1.Icon")));
            this.NotifyIcon1.Text = "Random Desktop";
            //
            //ContextMenuStrip1
            //
            this.ContextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.CTM_Change_Now,
            this.ToolStripSeparator1,
            this.CTM_Open});
            this.ContextMenuStrip1.Name = "ContextMenuStrip1";
            this.ContextMenuStrip1.Size = new System.Drawing.Size(144, 54);
            //
            //CTM_Change_Now
            //
            this.CTM_Change_Now.Name = "CTM_Change_Now";
            this.CTM_Change_Now.Size = new System.Drawing.Size(143, 22);
            this.CTM_Change_Now.Text = "Change Now";
            //
            //ToolStripSeparator1
            //
            this.ToolStripSeparator1.Name = "ToolStripSeparator1";
            this.ToolStripSeparator1.Size = new System.Drawing.Size(140, 6);
            //
            //CTM_Open
            //
            this.CTM_Open.Name = "CTM_Open";
            this.CTM_Open.Size = new System.Drawing.Size(143, 22);
            this.CTM_Open.Text = "Open";
            //
            //MenuStrip1
            //
            this.MenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolsToolStripMenuItem,
            this.TS_Change_Now});
            this.MenuStrip1.Location = new System.Drawing.Point(0, 0);
            this.MenuStrip1.Name = "MenuStrip1";
            this.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional;
            this.MenuStrip1.Size = new System.Drawing.Size(295, 24);
            this.MenuStrip1.TabIndex = 10;
            this.MenuStrip1.Text = "MenuStrip1";
            //
            //ToolsToolStripMenuItem
            //
            this.ToolsToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.LOS});
            this.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem";
            this.ToolsToolStripMenuItem.Size = new System.Drawing.Size(61, 20);
            this.ToolsToolStripMenuItem.Text = "Options";
            //
            //LOS
            //
            this.LOS.Name = "LOS";
            this.LOS.Size = new System.Drawing.Size(158, 22);
            this.LOS.Text = "Load on Startup";
            //
            //TS_Change_Now
            //
            this.TS_Change_Now.Name = "TS_Change_Now";
            this.TS_Change_Now.Size = new System.Drawing.Size(91, 20);
            this.TS_Change_Now.Text = "Change Now!";
            //
            //ListBox1
            //
            this.ListBox1.FormattingEnabled = true;
            this.ListBox1.Location = new System.Drawing.Point(302, 37);
            this.ListBox1.Name = "ListBox1";
            this.ListBox1.Size = new System.Drawing.Size(170, 160);
            this.ListBox1.TabIndex = 11;
            //
            //rdCenter
            //
            this.rdCenter.AutoSize = true;
            this.rdCenter.Location = new System.Drawing.Point(7, 168);
            this.rdCenter.Name = "rdCenter";
            this.rdCenter.Size = new System.Drawing.Size(56, 17);
            this.rdCenter.TabIndex = 12;
            this.rdCenter.Text = "Center";
            this.rdCenter.UseVisualStyleBackColor = true;
            //
            //rdStretch
            //
            this.rdStretch.AutoSize = true;
            this.rdStretch.Location = new System.Drawing.Point(61, 168);
            this.rdStretch.Name = "rdStretch";
            this.rdStretch.Size = new System.Drawing.Size(59, 17);
            this.rdStretch.TabIndex = 12;
            this.rdStretch.TabStop = true;
            this.rdStretch.Text = "Stretch";
            this.rdStretch.UseVisualStyleBackColor = true;
            //
            //rdTile
            //
            this.rdTile.AutoSize = true;
            this.rdTile.Location = new System.Drawing.Point(126, 168);
            this.rdTile.Name = "rdTile";
            this.rdTile.Size = new System.Drawing.Size(42, 17);
            this.rdTile.TabIndex = 12;
            this.rdTile.TabStop = true;
            this.rdTile.Text = "Tile";
            this.rdTile.UseVisualStyleBackColor = true;
            //
            //Form1
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(295, 210);
            this.Controls.Add(this.rdTile);
            this.Controls.Add(this.rdStretch);
            this.Controls.Add(this.rdCenter);
            this.Controls.Add(this.ListBox1);
            this.Controls.Add(this.Time_Limit);
            this.Controls.Add(this.Txt_Loc);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.Button2);
            this.Controls.Add(this.Button1);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.MenuStrip1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MainMenuStrip = this.MenuStrip1;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Random Desktop";
            this.ContextMenuStrip1.ResumeLayout(false);
            this.MenuStrip1.ResumeLayout(false);
            this.MenuStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        internal virtual System.Windows.Forms.Label Label1 { get; set; }

        internal virtual System.Windows.Forms.Button Button1 { get; set; }

        internal virtual System.Windows.Forms.Button Button2 { get; set; }

        internal virtual System.Windows.Forms.Label Label2 { get; set; }

        internal virtual System.Windows.Forms.Label Label3 { get; set; }

        internal virtual System.Windows.Forms.TextBox Txt_Loc { get; set; }

        internal virtual System.Windows.Forms.Timer Timer1 { get; set; }

        internal virtual System.Windows.Forms.TextBox Time_Limit { get; set; }

        internal virtual System.Windows.Forms.NotifyIcon NotifyIcon1 { get; set; }

        internal virtual System.Windows.Forms.MenuStrip MenuStrip1 { get; set; }

        internal virtual System.Windows.Forms.ToolStripMenuItem ToolsToolStripMenuItem { get; set; }

        internal virtual System.Windows.Forms.ToolStripMenuItem LOS { get; set; }

        internal virtual System.Windows.Forms.ListBox ListBox1 { get; set; }

        internal virtual System.Windows.Forms.RadioButton rdCenter { get; set; }

        internal virtual System.Windows.Forms.RadioButton rdTile { get; set; }

        internal virtual System.Windows.Forms.RadioButton rdStretch { get; set; }

        internal virtual System.Windows.Forms.ContextMenuStrip ContextMenuStrip1 { get; set; }

        internal virtual System.Windows.Forms.ToolStripMenuItem CTM_Change_Now { get; set; }

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator1 { get; set; }

        internal virtual System.Windows.Forms.ToolStripMenuItem CTM_Open { get; set; }

        internal virtual System.Windows.Forms.ToolStripMenuItem TS_Change_Now { get; set; }
    }
}
