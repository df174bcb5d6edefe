Namespace Random_Desktop
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRD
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRD))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.styleComboBox = New System.Windows.Forms.ComboBox()
        Me.Preview = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CountdownSwitch = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnBackround = New System.Windows.Forms.Button()
        Me.PictureSelection = New System.Windows.Forms.ListBox()
        Me.ImageTime = New System.Windows.Forms.NumericUpDown()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.ttControl = New System.Windows.Forms.ToolTip(Me.components)
        Me.Slideshow = New System.Windows.Forms.Timer(Me.components)
        Me.Countdown = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ImageTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnConvert)
        Me.GroupBox1.Controls.Add(Me.styleComboBox)
        Me.GroupBox1.Controls.Add(Me.Preview)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 220)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Preview"
        '
        'btnConvert
        '
        Me.btnConvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.Location = New System.Drawing.Point(10, 190)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(180, 23)
        Me.btnConvert.TabIndex = 9
        Me.btnConvert.TabStop = False
        Me.btnConvert.Text = "Run .bmp Converter"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'styleComboBox
        '
        Me.styleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.styleComboBox.FormattingEnabled = True
        Me.styleComboBox.Location = New System.Drawing.Point(10, 160)
        Me.styleComboBox.Name = "styleComboBox"
        Me.styleComboBox.Size = New System.Drawing.Size(180, 24)
        Me.styleComboBox.TabIndex = 7
        Me.styleComboBox.TabStop = False
        '
        'Preview
        '
        Me.Preview.Location = New System.Drawing.Point(10, 20)
        Me.Preview.Name = "Preview"
        Me.Preview.Size = New System.Drawing.Size(180, 130)
        Me.Preview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview.TabIndex = 0
        Me.Preview.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CountdownSwitch)
        Me.GroupBox2.Controls.Add(Me.btnRefresh)
        Me.GroupBox2.Controls.Add(Me.btnBackround)
        Me.GroupBox2.Controls.Add(Me.PictureSelection)
        Me.GroupBox2.Controls.Add(Me.ImageTime)
        Me.GroupBox2.Controls.Add(Me.btnPlay)
        Me.GroupBox2.Controls.Add(Me.btnNext)
        Me.GroupBox2.Location = New System.Drawing.Point(215, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(170, 220)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Controls"
        '
        'CountdownSwitch
        '
        Me.CountdownSwitch.AutoSize = True
        Me.CountdownSwitch.Location = New System.Drawing.Point(10, 190)
        Me.CountdownSwitch.Name = "CountdownSwitch"
        Me.CountdownSwitch.Size = New System.Drawing.Size(138, 21)
        Me.CountdownSwitch.TabIndex = 9
        Me.CountdownSwitch.Text = "Show Countdown"
        Me.CountdownSwitch.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(10, 130)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(150, 23)
        Me.btnRefresh.TabIndex = 8
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnBackround
        '
        Me.btnBackround.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackround.Location = New System.Drawing.Point(60, 160)
        Me.btnBackround.Name = "btnBackround"
        Me.btnBackround.Size = New System.Drawing.Size(100, 23)
        Me.btnBackround.TabIndex = 6
        Me.btnBackround.TabStop = False
        Me.btnBackround.Text = "Set Background"
        Me.btnBackround.UseVisualStyleBackColor = True
        '
        'PictureSelection
        '
        Me.PictureSelection.FormattingEnabled = True
        Me.PictureSelection.ItemHeight = 16
        Me.PictureSelection.Location = New System.Drawing.Point(10, 50)
        Me.PictureSelection.Name = "PictureSelection"
        Me.PictureSelection.Size = New System.Drawing.Size(150, 68)
        Me.PictureSelection.TabIndex = 5
        Me.PictureSelection.TabStop = False
        Me.PictureSelection.UseTabStops = False
        '
        'ImageTime
        '
        Me.ImageTime.BackColor = System.Drawing.Color.White
        Me.ImageTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImageTime.Location = New System.Drawing.Point(10, 160)
        Me.ImageTime.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.ImageTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ImageTime.Name = "ImageTime"
        Me.ImageTime.Size = New System.Drawing.Size(40, 22)
        Me.ImageTime.TabIndex = 4
        Me.ImageTime.TabStop = False
        Me.ImageTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnPlay
        '
        Me.btnPlay.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlay.Location = New System.Drawing.Point(10, 20)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(70, 23)
        Me.btnPlay.TabIndex = 2
        Me.btnPlay.TabStop = False
        Me.btnPlay.Text = "Play"
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Marlett", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnNext.Location = New System.Drawing.Point(90, 20)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(70, 23)
        Me.btnNext.TabIndex = 1
        Me.btnNext.TabStop = False
        Me.btnNext.Text = "44"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'Slideshow
        '
        Me.Slideshow.Interval = 6000
        '
        'Countdown
        '
        Me.Countdown.Interval = 1000
        '
        'frmRD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 227)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmRD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Random Desktop"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ImageTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Preview As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents ttControl As System.Windows.Forms.ToolTip
    Friend WithEvents ImageTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureSelection As System.Windows.Forms.ListBox
    Friend WithEvents btnBackround As System.Windows.Forms.Button
    Friend WithEvents styleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Slideshow As System.Windows.Forms.Timer
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents CountdownSwitch As System.Windows.Forms.CheckBox
    Friend WithEvents Countdown As System.Windows.Forms.Timer

End Class
End Namespace
