Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class imageViewer3a
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents morePanel As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GrowTimerPicbox2 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox4 As System.Windows.Forms.Timer
    Private WithEvents MainMenu3 As System.Windows.Forms.MainMenu
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GrowTimerPicbox3 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Private WithEvents MainMenu2 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents GrowTimerPicbox1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents GrowTimerPicbox8 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox5 As System.Windows.Forms.Timer
    Friend WithEvents pole2 As System.Windows.Forms.PictureBox
    Friend WithEvents GrowTimerPicbox6 As System.Windows.Forms.Timer
    Friend WithEvents GrowTimerPicbox9 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents GrowTimerPicbox7 As System.Windows.Forms.Timer
    Private WithEvents MainMenu4 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBlank As System.Windows.Forms.PictureBox
    Friend WithEvents pole1 As System.Windows.Forms.PictureBox
    Friend WithEvents pole3 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem3 As MenuItem
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(imageViewer3a))
		Me.mainMenu1 = New System.Windows.Forms.MainMenu
		Me.Label1 = New System.Windows.Forms.Label
		Me.PictureBox7 = New System.Windows.Forms.PictureBox
		Me.morePanel = New System.Windows.Forms.Panel
		Me.Button1 = New System.Windows.Forms.Button
		Me.GrowTimerPicbox2 = New System.Windows.Forms.Timer
		Me.GrowTimerPicbox4 = New System.Windows.Forms.Timer
		Me.MainMenu3 = New System.Windows.Forms.MainMenu
		Me.PictureBox4 = New System.Windows.Forms.PictureBox
		Me.GrowTimerPicbox3 = New System.Windows.Forms.Timer
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Button2 = New System.Windows.Forms.Button
		Me.PictureBox3 = New System.Windows.Forms.PictureBox
		Me.MainMenu2 = New System.Windows.Forms.MainMenu
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.GrowTimerPicbox1 = New System.Windows.Forms.Timer
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.PictureBox5 = New System.Windows.Forms.PictureBox
		Me.GrowTimerPicbox8 = New System.Windows.Forms.Timer
		Me.GrowTimerPicbox5 = New System.Windows.Forms.Timer
		Me.pole2 = New System.Windows.Forms.PictureBox
		Me.GrowTimerPicbox6 = New System.Windows.Forms.Timer
		Me.GrowTimerPicbox9 = New System.Windows.Forms.Timer
		Me.PictureBox10 = New System.Windows.Forms.PictureBox
		Me.GrowTimerPicbox7 = New System.Windows.Forms.Timer
		Me.MainMenu4 = New System.Windows.Forms.MainMenu
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.PictureBox6 = New System.Windows.Forms.PictureBox
		Me.PictureBox9 = New System.Windows.Forms.PictureBox
		Me.PictureBox8 = New System.Windows.Forms.PictureBox
		Me.PictureBoxBlank = New System.Windows.Forms.PictureBox
		Me.pole1 = New System.Windows.Forms.PictureBox
		Me.pole3 = New System.Windows.Forms.PictureBox
		Me.MenuItem3 = New System.Windows.Forms.MenuItem
		Me.morePanel.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'mainMenu1
		'
		Me.mainMenu1.MenuItems.Add(Me.MenuItem3)
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
		Me.Label1.Location = New System.Drawing.Point(77, 31)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(54, 20)
		Me.Label1.Text = "Page 3"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'PictureBox7
		'
		Me.PictureBox7.Location = New System.Drawing.Point(4, 201)
		Me.PictureBox7.Name = "PictureBox7"
		Me.PictureBox7.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'morePanel
		'
		Me.morePanel.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.morePanel.Controls.Add(Me.Button1)
		Me.morePanel.Location = New System.Drawing.Point(146, 23)
		Me.morePanel.Name = "morePanel"
		Me.morePanel.Size = New System.Drawing.Size(64, 34)
		Me.morePanel.Visible = False
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.SystemColors.Highlight
		Me.Button1.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
		Me.Button1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.Button1.Location = New System.Drawing.Point(3, 4)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(57, 24)
		Me.Button1.TabIndex = 89
		Me.Button1.Text = "More >>"
		'
		'GrowTimerPicbox2
		'
		Me.GrowTimerPicbox2.Interval = 50
		'
		'GrowTimerPicbox4
		'
		Me.GrowTimerPicbox4.Interval = 50
		'
		'PictureBox4
		'
		Me.PictureBox4.Location = New System.Drawing.Point(4, 136)
		Me.PictureBox4.Name = "PictureBox4"
		Me.PictureBox4.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'GrowTimerPicbox3
		'
		Me.GrowTimerPicbox3.Interval = 50
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.Panel1.Controls.Add(Me.Button2)
		Me.Panel1.Location = New System.Drawing.Point(3, 23)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(64, 34)
		'
		'Button2
		'
		Me.Button2.BackColor = System.Drawing.SystemColors.Highlight
		Me.Button2.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
		Me.Button2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.Button2.Location = New System.Drawing.Point(3, 4)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(57, 24)
		Me.Button2.TabIndex = 89
		Me.Button2.Text = "<< Less"
		'
		'PictureBox3
		'
		Me.PictureBox3.Location = New System.Drawing.Point(157, 73)
		Me.PictureBox3.Name = "PictureBox3"
		Me.PictureBox3.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'MainMenu2
		'
		Me.MainMenu2.MenuItems.Add(Me.MenuItem2)
		'
		'MenuItem2
		'
		Me.MenuItem2.Text = "Home"
		'
		'GrowTimerPicbox1
		'
		Me.GrowTimerPicbox1.Interval = 50
		'
		'PictureBox2
		'
		Me.PictureBox2.Location = New System.Drawing.Point(81, 73)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'PictureBox1
		'
		Me.PictureBox1.Location = New System.Drawing.Point(4, 73)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'PictureBox5
		'
		Me.PictureBox5.Location = New System.Drawing.Point(81, 136)
		Me.PictureBox5.Name = "PictureBox5"
		Me.PictureBox5.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'GrowTimerPicbox8
		'
		Me.GrowTimerPicbox8.Interval = 50
		'
		'GrowTimerPicbox5
		'
		Me.GrowTimerPicbox5.Interval = 50
		'
		'pole2
		'
		Me.pole2.Image = CType(resources.GetObject("pole2.Image"), System.Drawing.Image)
		Me.pole2.Location = New System.Drawing.Point(139, 72)
		Me.pole2.Name = "pole2"
		Me.pole2.Size = New System.Drawing.Size(12, 179)
		Me.pole2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'GrowTimerPicbox6
		'
		Me.GrowTimerPicbox6.Interval = 50
		'
		'GrowTimerPicbox9
		'
		Me.GrowTimerPicbox9.Interval = 50
		'
		'PictureBox10
		'
		Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
		Me.PictureBox10.Location = New System.Drawing.Point(4, 187)
		Me.PictureBox10.Name = "PictureBox10"
		Me.PictureBox10.Size = New System.Drawing.Size(204, 12)
		Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'GrowTimerPicbox7
		'
		Me.GrowTimerPicbox7.Interval = 50
		'
		'MainMenu4
		'
		Me.MainMenu4.MenuItems.Add(Me.MenuItem1)
		'
		'MenuItem1
		'
		Me.MenuItem1.Text = "Home"
		'
		'PictureBox6
		'
		Me.PictureBox6.Location = New System.Drawing.Point(157, 136)
		Me.PictureBox6.Name = "PictureBox6"
		Me.PictureBox6.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'PictureBox9
		'
		Me.PictureBox9.Location = New System.Drawing.Point(157, 201)
		Me.PictureBox9.Name = "PictureBox9"
		Me.PictureBox9.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'PictureBox8
		'
		Me.PictureBox8.Location = New System.Drawing.Point(81, 201)
		Me.PictureBox8.Name = "PictureBox8"
		Me.PictureBox8.Size = New System.Drawing.Size(50, 50)
		Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'PictureBoxBlank
		'
		Me.PictureBoxBlank.Location = New System.Drawing.Point(36, 222)
		Me.PictureBoxBlank.Name = "PictureBoxBlank"
		Me.PictureBoxBlank.Size = New System.Drawing.Size(28, 18)
		Me.PictureBoxBlank.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBoxBlank.Visible = False
		'
		'pole1
		'
		Me.pole1.Image = CType(resources.GetObject("pole1.Image"), System.Drawing.Image)
		Me.pole1.Location = New System.Drawing.Point(61, 72)
		Me.pole1.Name = "pole1"
		Me.pole1.Size = New System.Drawing.Size(12, 179)
		Me.pole1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'pole3
		'
		Me.pole3.Image = CType(resources.GetObject("pole3.Image"), System.Drawing.Image)
		Me.pole3.Location = New System.Drawing.Point(3, 124)
		Me.pole3.Name = "pole3"
		Me.pole3.Size = New System.Drawing.Size(205, 12)
		Me.pole3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'MenuItem3
		'
		Me.MenuItem3.Text = "Home"
		'
		'imageViewer3a
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(240, 268)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.PictureBox7)
		Me.Controls.Add(Me.morePanel)
		Me.Controls.Add(Me.PictureBox4)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.PictureBox3)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.PictureBox5)
		Me.Controls.Add(Me.pole2)
		Me.Controls.Add(Me.PictureBox10)
		Me.Controls.Add(Me.PictureBox6)
		Me.Controls.Add(Me.PictureBox9)
		Me.Controls.Add(Me.PictureBox8)
		Me.Controls.Add(Me.PictureBoxBlank)
		Me.Controls.Add(Me.pole1)
		Me.Controls.Add(Me.pole3)
		Me.Menu = Me.mainMenu1
		Me.Name = "imageViewer3a"
		Me.Text = "ValleMex"
		Me.morePanel.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
