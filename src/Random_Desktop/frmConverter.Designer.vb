Namespace Random_Desktop
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConverter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConverter))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnFolder = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.FileType = New System.Windows.Forms.ComboBox
        Me.PictureSelection = New System.Windows.Forms.ListBox
        Me.btnConvert = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Preview = New System.Windows.Forms.PictureBox
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnFolder)
        Me.GroupBox2.Controls.Add(Me.btnRefresh)
        Me.GroupBox2.Controls.Add(Me.FileType)
        Me.GroupBox2.Controls.Add(Me.PictureSelection)
        Me.GroupBox2.Controls.Add(Me.btnConvert)
        Me.GroupBox2.Location = New System.Drawing.Point(215, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(170, 220)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Controls"
        '
        'btnFolder
        '
        Me.btnFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFolder.Location = New System.Drawing.Point(10, 190)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(70, 23)
        Me.btnFolder.TabIndex = 9
        Me.btnFolder.TabStop = False
        Me.btnFolder.Text = "Folder"
        Me.btnFolder.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(90, 190)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(70, 23)
        Me.btnRefresh.TabIndex = 8
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'FileType
        '
        Me.FileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FileType.FormattingEnabled = True
        Me.FileType.Items.AddRange(New Object() {"JPG", "PNG", "GIF"})
        Me.FileType.Location = New System.Drawing.Point(10, 50)
        Me.FileType.Name = "FileType"
        Me.FileType.Size = New System.Drawing.Size(150, 24)
        Me.FileType.TabIndex = 7
        Me.FileType.TabStop = False
        '
        'PictureSelection
        '
        Me.PictureSelection.FormattingEnabled = True
        Me.PictureSelection.ItemHeight = 16
        Me.PictureSelection.Location = New System.Drawing.Point(10, 80)
        Me.PictureSelection.Name = "PictureSelection"
        Me.PictureSelection.Size = New System.Drawing.Size(150, 100)
        Me.PictureSelection.TabIndex = 5
        Me.PictureSelection.TabStop = False
        Me.PictureSelection.UseTabStops = False
        '
        'btnConvert
        '
        Me.btnConvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.Location = New System.Drawing.Point(10, 20)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(150, 23)
        Me.btnConvert.TabIndex = 2
        Me.btnConvert.TabStop = False
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Preview)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 220)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Preview"
        '
        'Preview
        '
        Me.Preview.Location = New System.Drawing.Point(10, 20)
        Me.Preview.Name = "Preview"
        Me.Preview.Size = New System.Drawing.Size(180, 190)
        Me.Preview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview.TabIndex = 0
        Me.Preview.TabStop = False
        '
        'FolderBrowser
        '
        Me.FolderBrowser.RootFolder = System.Environment.SpecialFolder.MyPictures
        '
        'frmConverter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 227)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmConverter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " .bmp Converter"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents FileType As System.Windows.Forms.ComboBox
    Friend WithEvents PictureSelection As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents Preview As System.Windows.Forms.PictureBox
    Friend WithEvents btnFolder As System.Windows.Forms.Button
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog

End Class
End Namespace
