<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class imageViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(imageViewer))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.countLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.MainMenu2 = New System.Windows.Forms.MainMenu
        Me.Button1 = New System.Windows.Forms.Button
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBoxFiles = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBoxFolders = New System.Windows.Forms.ComboBox
        Me.PictureBoxBlank = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.morePanel = New System.Windows.Forms.Panel
        Me.GrowTimerPicbox1 = New System.Windows.Forms.Timer
        Me.GrowTimerPicbox2 = New System.Windows.Forms.Timer
        Me.GrowTimerPicbox3 = New System.Windows.Forms.Timer
        Me.GrowTimerPicbox4 = New System.Windows.Forms.Timer
        Me.GrowTimerPicbox5 = New System.Windows.Forms.Timer
        Me.GrowTimerPicbox6 = New System.Windows.Forms.Timer
        Me.GrowTimerPicbox7 = New System.Windows.Forms.Timer
        Me.GrowTimerPicbox8 = New System.Windows.Forms.Timer
        Me.GrowTimerPicbox9 = New System.Windows.Forms.Timer
        Me.pole1 = New System.Windows.Forms.PictureBox
        Me.pole2 = New System.Windows.Forms.PictureBox
        Me.pole3 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.page = New System.Windows.Forms.Label
        Me.pausePicLoadTimer = New System.Windows.Forms.Timer
        Me.Panel1.SuspendLayout()
        Me.morePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Home"
        '
        'countLabel
        '
        Me.countLabel.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.countLabel.Location = New System.Drawing.Point(186, 0)
        Me.countLabel.Name = "countLabel"
        Me.countLabel.Size = New System.Drawing.Size(36, 20)
        Me.countLabel.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(146, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 20)
        Me.Label1.Text = "Files:"
        Me.Label1.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button1.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Button1.Location = New System.Drawing.Point(3, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(50, 22)
        Me.Button1.TabIndex = 89
        Me.Button1.Text = "More >>"
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(157, 204)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(81, 204)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(4, 204)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(157, 136)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(81, 136)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(4, 136)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(157, 71)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(81, 71)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 71)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ComboBoxFiles
        '
        Me.ComboBoxFiles.Location = New System.Drawing.Point(89, 217)
        Me.ComboBoxFiles.Name = "ComboBoxFiles"
        Me.ComboBoxFiles.Size = New System.Drawing.Size(100, 22)
        Me.ComboBoxFiles.TabIndex = 88
        Me.ComboBoxFiles.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 20)
        Me.Label2.Text = "Select A Folder."
        '
        'ComboBoxFolders
        '
        Me.ComboBoxFolders.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBoxFolders.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxFolders.Location = New System.Drawing.Point(4, 6)
        Me.ComboBoxFolders.Name = "ComboBoxFolders"
        Me.ComboBoxFolders.Size = New System.Drawing.Size(92, 22)
        Me.ComboBoxFolders.TabIndex = 79
        '
        'PictureBoxBlank
        '
        Me.PictureBoxBlank.Location = New System.Drawing.Point(36, 221)
        Me.PictureBoxBlank.Name = "PictureBoxBlank"
        Me.PictureBoxBlank.Size = New System.Drawing.Size(28, 18)
        Me.PictureBoxBlank.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxBlank.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Panel1.Controls.Add(Me.ComboBoxFolders)
        Me.Panel1.Location = New System.Drawing.Point(3, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(102, 34)
        '
        'morePanel
        '
        Me.morePanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.morePanel.Controls.Add(Me.Button1)
        Me.morePanel.Location = New System.Drawing.Point(151, 23)
        Me.morePanel.Name = "morePanel"
        Me.morePanel.Size = New System.Drawing.Size(56, 34)
        Me.morePanel.Visible = False
        '
        'GrowTimerPicbox1
        '
        Me.GrowTimerPicbox1.Interval = 50
        '
        'GrowTimerPicbox2
        '
        Me.GrowTimerPicbox2.Interval = 50
        '
        'GrowTimerPicbox3
        '
        Me.GrowTimerPicbox3.Interval = 50
        '
        'GrowTimerPicbox4
        '
        Me.GrowTimerPicbox4.Interval = 50
        '
        'GrowTimerPicbox5
        '
        Me.GrowTimerPicbox5.Interval = 50
        '
        'GrowTimerPicbox6
        '
        Me.GrowTimerPicbox6.Interval = 50
        '
        'GrowTimerPicbox7
        '
        Me.GrowTimerPicbox7.Interval = 50
        '
        'GrowTimerPicbox8
        '
        Me.GrowTimerPicbox8.Interval = 50
        '
        'GrowTimerPicbox9
        '
        Me.GrowTimerPicbox9.Interval = 50
        '
        'pole1
        '
        Me.pole1.Image = CType(resources.GetObject("pole1.Image"), System.Drawing.Image)
        Me.pole1.Location = New System.Drawing.Point(61, 71)
        Me.pole1.Name = "pole1"
        Me.pole1.Size = New System.Drawing.Size(12, 179)
        Me.pole1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pole2
        '
        Me.pole2.Image = CType(resources.GetObject("pole2.Image"), System.Drawing.Image)
        Me.pole2.Location = New System.Drawing.Point(139, 71)
        Me.pole2.Name = "pole2"
        Me.pole2.Size = New System.Drawing.Size(12, 179)
        Me.pole2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pole3
        '
        Me.pole3.Image = CType(resources.GetObject("pole3.Image"), System.Drawing.Image)
        Me.pole3.Location = New System.Drawing.Point(3, 123)
        Me.pole3.Name = "pole3"
        Me.pole3.Size = New System.Drawing.Size(205, 12)
        Me.pole3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(4, 186)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(204, 12)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'page
        '
        Me.page.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.page.Location = New System.Drawing.Point(173, 58)
        Me.page.Name = "page"
        Me.page.Size = New System.Drawing.Size(54, 16)
        Me.page.Text = "Page 1"
        Me.page.Visible = False
        '
        'pausePicLoadTimer
        '
        Me.pausePicLoadTimer.Interval = 1000
        '
        'imageViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.morePanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.countLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxFiles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBoxBlank)
        Me.Controls.Add(Me.pole1)
        Me.Controls.Add(Me.pole3)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.pole2)
        Me.Controls.Add(Me.page)
        Me.Menu = Me.mainMenu1
        Me.Name = "imageViewer"
        Me.Text = "ValleMex"
        Me.Panel1.ResumeLayout(False)
        Me.morePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents countLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents MainMenu2 As System.Windows.Forms.MainMenu
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBoxFiles As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFolders As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBoxBlank As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents morePanel As System.Windows.Forms.Panel
    Friend WithEvents GrowTimerPicbox1 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox2 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox3 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox4 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox5 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox6 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox7 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox8 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox9 As System.Windows.Forms.Timer
    Friend WithEvents pole1 As System.Windows.Forms.PictureBox
    Friend WithEvents pole2 As System.Windows.Forms.PictureBox
    Friend WithEvents pole3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents page As System.Windows.Forms.Label
    Friend WithEvents pausePicLoadTimer As System.Windows.Forms.Timer

End Class
