Partial Public Class home
    Inherits System.Windows.Forms.Form


#Region "Windows Form Designer generated code"


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(home))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.ShowBG_W_PicMenuItem = New System.Windows.Forms.MenuItem
        Me.showBG_MenuItem = New System.Windows.Forms.MenuItem
        Me.hideBG_MenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.normalViewMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.straight_line = New System.Windows.Forms.PictureBox
        Me.curved_line = New System.Windows.Forms.PictureBox
        Me.eraser = New System.Windows.Forms.PictureBox
        Me.green = New System.Windows.Forms.PictureBox
        Me.blue = New System.Windows.Forms.PictureBox
        Me.red = New System.Windows.Forms.PictureBox
        Me.black = New System.Windows.Forms.PictureBox
        Me.ruler1 = New System.Windows.Forms.PictureBox
        Me.ruler2 = New System.Windows.Forms.PictureBox
        Me.ruler3 = New System.Windows.Forms.PictureBox
        Me.rectangle = New System.Windows.Forms.PictureBox
        Me.circle = New System.Windows.Forms.PictureBox
        Me.white = New System.Windows.Forms.PictureBox
        Me.colorBar = New System.Windows.Forms.Panel
        Me.teal = New System.Windows.Forms.PictureBox
        Me.olive = New System.Windows.Forms.PictureBox
        Me.navy = New System.Windows.Forms.PictureBox
        Me.fuchsia = New System.Windows.Forms.PictureBox
        Me.aqua = New System.Windows.Forms.PictureBox
        Me.grey = New System.Windows.Forms.PictureBox
        Me.tan = New System.Windows.Forms.PictureBox
        Me.brown = New System.Windows.Forms.PictureBox
        Me.purple = New System.Windows.Forms.PictureBox
        Me.pink = New System.Windows.Forms.PictureBox
        Me.yellow = New System.Windows.Forms.PictureBox
        Me.colorBarTimer = New System.Windows.Forms.Timer
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.filledCircle = New System.Windows.Forms.PictureBox
        Me.filledRect = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.loadPicPanel = New System.Windows.Forms.Panel
        Me.cancelBtn = New System.Windows.Forms.Button
        Me.ComboBoxBoards = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.enterName = New System.Windows.Forms.Label
        Me.saveAsTextBox = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.undo_btn = New System.Windows.Forms.PictureBox
        Me.activeColorBarTimer = New System.Windows.Forms.Timer
        Me.eraser_mini = New System.Windows.Forms.PictureBox
        Me.cancelEraseButton = New System.Windows.Forms.Button
        Me.noButton = New System.Windows.Forms.Button
        Me.yesButton = New System.Windows.Forms.Button
        Me.helpShapePanel = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.helpShapeTimer = New System.Windows.Forms.Timer
        Me.helpPencilPanel = New System.Windows.Forms.Panel
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.helpPencilTimer = New System.Windows.Forms.Timer
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.helpUndoPanel = New System.Windows.Forms.Panel
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.helpUndoTimer = New System.Windows.Forms.Timer
        Me.helpColorPanel = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.helpColorTimer = New System.Windows.Forms.Timer
        Me.helpFaqsPanel = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.helpFaqsTimer = New System.Windows.Forms.Timer
        Me.helpAboutPanel = New System.Windows.Forms.Panel
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.helpAboutTimer = New System.Windows.Forms.Timer
        Me.undoMany = New System.Windows.Forms.PictureBox
        Me.undoPanel = New System.Windows.Forms.Panel
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.undoNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.savePanel = New System.Windows.Forms.Panel
        Me.bmp_RadioButton = New System.Windows.Forms.RadioButton
        Me.jpeg_RadioButton = New System.Windows.Forms.RadioButton
        Me.gif_RadioButton = New System.Windows.Forms.RadioButton
        Me.erasePicPanel = New System.Windows.Forms.Panel
        Me.Label42 = New System.Windows.Forms.Label
        Me.helpRenderPanel = New System.Windows.Forms.Panel
        Me.dynamicRenderRadioButton = New System.Windows.Forms.RadioButton
        Me.fastRenderRadioButton = New System.Windows.Forms.RadioButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label50 = New System.Windows.Forms.Label
        Me.helpRenderTimer = New System.Windows.Forms.Timer
        Me.helpSaveAsPanel = New System.Windows.Forms.Panel
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Button13 = New System.Windows.Forms.Button
        Me.helpSaveAsTimer = New System.Windows.Forms.Timer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.zoomGlass = New System.Windows.Forms.PictureBox
        Me.normalViewButton = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.undoPanelTimer = New System.Windows.Forms.Timer
        Me.erasePicPanelTimer = New System.Windows.Forms.Timer
        Me.loadPicPanelTimer = New System.Windows.Forms.Timer
        Me.savePanelTimer = New System.Windows.Forms.Timer
        Me.normalViewPanel = New System.Windows.Forms.Panel
        Me.normalViewTimer = New System.Windows.Forms.Timer
        Me.ImportPanel = New System.Windows.Forms.Panel
        Me.file_RadioButton = New System.Windows.Forms.RadioButton
        Me.thumb_RadioButton = New System.Windows.Forms.RadioButton
        Me.Label48 = New System.Windows.Forms.Label
        Me.Button14 = New System.Windows.Forms.Button
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.ImportTimer = New System.Windows.Forms.Timer
        Me.TrialTimer = New System.Windows.Forms.Timer
        Me.colorBar.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.loadPicPanel.SuspendLayout()
        Me.helpShapePanel.SuspendLayout()
        Me.helpPencilPanel.SuspendLayout()
        Me.helpUndoPanel.SuspendLayout()
        Me.helpColorPanel.SuspendLayout()
        Me.helpFaqsPanel.SuspendLayout()
        Me.helpAboutPanel.SuspendLayout()
        Me.undoPanel.SuspendLayout()
        Me.savePanel.SuspendLayout()
        Me.erasePicPanel.SuspendLayout()
        Me.helpRenderPanel.SuspendLayout()
        Me.helpSaveAsPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.normalViewPanel.SuspendLayout()
        Me.ImportPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem21)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem12)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem17)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem22)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem25)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem13)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem14)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem26)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem28)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem29)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem30)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem1.Text = "Menu"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "New"
        '
        'MenuItem21
        '
        Me.MenuItem21.Enabled = False
        Me.MenuItem21.Text = "-----------------"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Save As"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Load A Drawing"
        '
        'MenuItem12
        '
        Me.MenuItem12.Enabled = False
        Me.MenuItem12.Text = "-----------------"
        '
        'MenuItem17
        '
        Me.MenuItem17.MenuItems.Add(Me.MenuItem19)
        Me.MenuItem17.MenuItems.Add(Me.MenuItem20)
        Me.MenuItem17.Text = "Import A Photo"
        '
        'MenuItem19
        '
        Me.MenuItem19.Text = "As A Background"
        '
        'MenuItem20
        '
        Me.MenuItem20.Text = "Replace/Erase Current Picture"
        '
        'MenuItem22
        '
        Me.MenuItem22.MenuItems.Add(Me.ShowBG_W_PicMenuItem)
        Me.MenuItem22.MenuItems.Add(Me.showBG_MenuItem)
        Me.MenuItem22.MenuItems.Add(Me.hideBG_MenuItem)
        Me.MenuItem22.Text = "Show/Hide Background"
        '
        'ShowBG_W_PicMenuItem
        '
        Me.ShowBG_W_PicMenuItem.Text = "Show Background With My Sketch"
        '
        'showBG_MenuItem
        '
        Me.showBG_MenuItem.Text = "Show Background Only"
        '
        'hideBG_MenuItem
        '
        Me.hideBG_MenuItem.Checked = True
        Me.hideBG_MenuItem.Text = "Hide Background"
        '
        'MenuItem25
        '
        Me.MenuItem25.Enabled = False
        Me.MenuItem25.Text = "-----------------"
        '
        'MenuItem13
        '
        Me.MenuItem13.MenuItems.Add(Me.MenuItem23)
        Me.MenuItem13.MenuItems.Add(Me.MenuItem24)
        Me.MenuItem13.Text = "Options"
        '
        'MenuItem23
        '
        Me.MenuItem23.Text = "Render Style"
        '
        'MenuItem24
        '
        Me.MenuItem24.Text = "Importing Pictures"
        '
        'MenuItem14
        '
        Me.MenuItem14.MenuItems.Add(Me.MenuItem16)
        Me.MenuItem14.MenuItems.Add(Me.normalViewMenuItem)
        Me.MenuItem14.Text = "Zoom In/Zoom Out"
        '
        'MenuItem16
        '
        Me.MenuItem16.Text = "Zoom In"
        '
        'normalViewMenuItem
        '
        Me.normalViewMenuItem.Enabled = False
        Me.normalViewMenuItem.Text = "Normal View"
        '
        'MenuItem26
        '
        Me.MenuItem26.Enabled = False
        Me.MenuItem26.Text = "-----------------"
        '
        'MenuItem28
        '
        Me.MenuItem28.Text = "Undo Once"
        '
        'MenuItem29
        '
        Me.MenuItem29.Text = "Undo Many"
        '
        'MenuItem30
        '
        Me.MenuItem30.Text = "-----------------"
        '
        'MenuItem5
        '
        Me.MenuItem5.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem5.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem5.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem5.MenuItems.Add(Me.MenuItem11)
        Me.MenuItem5.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem5.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem5.MenuItems.Add(Me.MenuItem15)
        Me.MenuItem5.Text = "Help"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "Selecting A Shape"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Selecting A Pencil"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "Selecting A Color"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "Erase and Undo "
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "Frequently Asked Questions"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "About ValleMex"
        '
        'MenuItem15
        '
        Me.MenuItem15.Text = "Saving Your Pictures"
        '
        'straight_line
        '
        Me.straight_line.BackColor = System.Drawing.SystemColors.Highlight
        Me.straight_line.Image = CType(resources.GetObject("straight_line.Image"), System.Drawing.Image)
        Me.straight_line.Location = New System.Drawing.Point(7, 0)
        Me.straight_line.Name = "straight_line"
        Me.straight_line.Size = New System.Drawing.Size(30, 30)
        Me.straight_line.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'curved_line
        '
        Me.curved_line.Image = CType(resources.GetObject("curved_line.Image"), System.Drawing.Image)
        Me.curved_line.Location = New System.Drawing.Point(37, 0)
        Me.curved_line.Name = "curved_line"
        Me.curved_line.Size = New System.Drawing.Size(30, 30)
        Me.curved_line.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'eraser
        '
        Me.eraser.Image = CType(resources.GetObject("eraser.Image"), System.Drawing.Image)
        Me.eraser.Location = New System.Drawing.Point(2, 158)
        Me.eraser.Name = "eraser"
        Me.eraser.Size = New System.Drawing.Size(30, 26)
        Me.eraser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'green
        '
        Me.green.Image = CType(resources.GetObject("green.Image"), System.Drawing.Image)
        Me.green.Location = New System.Drawing.Point(3, 98)
        Me.green.Name = "green"
        Me.green.Size = New System.Drawing.Size(22, 30)
        Me.green.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'blue
        '
        Me.blue.Image = CType(resources.GetObject("blue.Image"), System.Drawing.Image)
        Me.blue.Location = New System.Drawing.Point(3, 66)
        Me.blue.Name = "blue"
        Me.blue.Size = New System.Drawing.Size(22, 30)
        Me.blue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'red
        '
        Me.red.Image = CType(resources.GetObject("red.Image"), System.Drawing.Image)
        Me.red.Location = New System.Drawing.Point(3, 130)
        Me.red.Name = "red"
        Me.red.Size = New System.Drawing.Size(22, 30)
        Me.red.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'black
        '
        Me.black.BackColor = System.Drawing.SystemColors.Highlight
        Me.black.Image = CType(resources.GetObject("black.Image"), System.Drawing.Image)
        Me.black.Location = New System.Drawing.Point(3, 2)
        Me.black.Name = "black"
        Me.black.Size = New System.Drawing.Size(22, 30)
        Me.black.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ruler1
        '
        Me.ruler1.Image = CType(resources.GetObject("ruler1.Image"), System.Drawing.Image)
        Me.ruler1.Location = New System.Drawing.Point(12, 0)
        Me.ruler1.Name = "ruler1"
        Me.ruler1.Size = New System.Drawing.Size(10, 30)
        Me.ruler1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ruler2
        '
        Me.ruler2.Image = CType(resources.GetObject("ruler2.Image"), System.Drawing.Image)
        Me.ruler2.Location = New System.Drawing.Point(6, 32)
        Me.ruler2.Name = "ruler2"
        Me.ruler2.Size = New System.Drawing.Size(20, 30)
        Me.ruler2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ruler3
        '
        Me.ruler3.Image = CType(resources.GetObject("ruler3.Image"), System.Drawing.Image)
        Me.ruler3.Location = New System.Drawing.Point(0, 64)
        Me.ruler3.Name = "ruler3"
        Me.ruler3.Size = New System.Drawing.Size(30, 30)
        Me.ruler3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'rectangle
        '
        Me.rectangle.Image = CType(resources.GetObject("rectangle.Image"), System.Drawing.Image)
        Me.rectangle.Location = New System.Drawing.Point(67, 0)
        Me.rectangle.Name = "rectangle"
        Me.rectangle.Size = New System.Drawing.Size(30, 30)
        Me.rectangle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'circle
        '
        Me.circle.Image = CType(resources.GetObject("circle.Image"), System.Drawing.Image)
        Me.circle.Location = New System.Drawing.Point(127, 0)
        Me.circle.Name = "circle"
        Me.circle.Size = New System.Drawing.Size(30, 30)
        Me.circle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'white
        '
        Me.white.Image = CType(resources.GetObject("white.Image"), System.Drawing.Image)
        Me.white.Location = New System.Drawing.Point(3, 34)
        Me.white.Name = "white"
        Me.white.Size = New System.Drawing.Size(22, 30)
        Me.white.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'colorBar
        '
        Me.colorBar.Controls.Add(Me.teal)
        Me.colorBar.Controls.Add(Me.olive)
        Me.colorBar.Controls.Add(Me.navy)
        Me.colorBar.Controls.Add(Me.fuchsia)
        Me.colorBar.Controls.Add(Me.aqua)
        Me.colorBar.Controls.Add(Me.grey)
        Me.colorBar.Controls.Add(Me.tan)
        Me.colorBar.Controls.Add(Me.brown)
        Me.colorBar.Controls.Add(Me.purple)
        Me.colorBar.Controls.Add(Me.pink)
        Me.colorBar.Controls.Add(Me.yellow)
        Me.colorBar.Controls.Add(Me.red)
        Me.colorBar.Controls.Add(Me.blue)
        Me.colorBar.Controls.Add(Me.green)
        Me.colorBar.Controls.Add(Me.white)
        Me.colorBar.Controls.Add(Me.black)
        Me.colorBar.Location = New System.Drawing.Point(212, 58)
        Me.colorBar.Name = "colorBar"
        Me.colorBar.Size = New System.Drawing.Size(29, 522)
        '
        'teal
        '
        Me.teal.Image = CType(resources.GetObject("teal.Image"), System.Drawing.Image)
        Me.teal.Location = New System.Drawing.Point(3, 482)
        Me.teal.Name = "teal"
        Me.teal.Size = New System.Drawing.Size(22, 30)
        Me.teal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'olive
        '
        Me.olive.Image = CType(resources.GetObject("olive.Image"), System.Drawing.Image)
        Me.olive.Location = New System.Drawing.Point(3, 450)
        Me.olive.Name = "olive"
        Me.olive.Size = New System.Drawing.Size(22, 30)
        Me.olive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'navy
        '
        Me.navy.Image = CType(resources.GetObject("navy.Image"), System.Drawing.Image)
        Me.navy.Location = New System.Drawing.Point(3, 418)
        Me.navy.Name = "navy"
        Me.navy.Size = New System.Drawing.Size(22, 30)
        Me.navy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'fuchsia
        '
        Me.fuchsia.Image = CType(resources.GetObject("fuchsia.Image"), System.Drawing.Image)
        Me.fuchsia.Location = New System.Drawing.Point(3, 386)
        Me.fuchsia.Name = "fuchsia"
        Me.fuchsia.Size = New System.Drawing.Size(22, 30)
        Me.fuchsia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'aqua
        '
        Me.aqua.Image = CType(resources.GetObject("aqua.Image"), System.Drawing.Image)
        Me.aqua.Location = New System.Drawing.Point(3, 354)
        Me.aqua.Name = "aqua"
        Me.aqua.Size = New System.Drawing.Size(22, 30)
        Me.aqua.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'grey
        '
        Me.grey.Image = CType(resources.GetObject("grey.Image"), System.Drawing.Image)
        Me.grey.Location = New System.Drawing.Point(3, 322)
        Me.grey.Name = "grey"
        Me.grey.Size = New System.Drawing.Size(22, 30)
        Me.grey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'tan
        '
        Me.tan.BackColor = System.Drawing.SystemColors.Highlight
        Me.tan.Image = CType(resources.GetObject("tan.Image"), System.Drawing.Image)
        Me.tan.Location = New System.Drawing.Point(3, 162)
        Me.tan.Name = "tan"
        Me.tan.Size = New System.Drawing.Size(22, 30)
        Me.tan.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'brown
        '
        Me.brown.Image = CType(resources.GetObject("brown.Image"), System.Drawing.Image)
        Me.brown.Location = New System.Drawing.Point(3, 194)
        Me.brown.Name = "brown"
        Me.brown.Size = New System.Drawing.Size(22, 30)
        Me.brown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'purple
        '
        Me.purple.Image = CType(resources.GetObject("purple.Image"), System.Drawing.Image)
        Me.purple.Location = New System.Drawing.Point(3, 226)
        Me.purple.Name = "purple"
        Me.purple.Size = New System.Drawing.Size(22, 30)
        Me.purple.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pink
        '
        Me.pink.Image = CType(resources.GetObject("pink.Image"), System.Drawing.Image)
        Me.pink.Location = New System.Drawing.Point(3, 258)
        Me.pink.Name = "pink"
        Me.pink.Size = New System.Drawing.Size(22, 30)
        Me.pink.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'yellow
        '
        Me.yellow.Image = CType(resources.GetObject("yellow.Image"), System.Drawing.Image)
        Me.yellow.Location = New System.Drawing.Point(3, 290)
        Me.yellow.Name = "yellow"
        Me.yellow.Size = New System.Drawing.Size(22, 30)
        Me.yellow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'colorBarTimer
        '
        Me.colorBarTimer.Interval = 36
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(212, 252)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(28, 16)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(210, 29)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.filledCircle)
        Me.Panel3.Controls.Add(Me.filledRect)
        Me.Panel3.Controls.Add(Me.straight_line)
        Me.Panel3.Controls.Add(Me.curved_line)
        Me.Panel3.Controls.Add(Me.rectangle)
        Me.Panel3.Controls.Add(Me.circle)
        Me.Panel3.Location = New System.Drawing.Point(19, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(187, 30)
        '
        'filledCircle
        '
        Me.filledCircle.Image = CType(resources.GetObject("filledCircle.Image"), System.Drawing.Image)
        Me.filledCircle.Location = New System.Drawing.Point(157, 0)
        Me.filledCircle.Name = "filledCircle"
        Me.filledCircle.Size = New System.Drawing.Size(30, 30)
        Me.filledCircle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'filledRect
        '
        Me.filledRect.Image = CType(resources.GetObject("filledRect.Image"), System.Drawing.Image)
        Me.filledRect.Location = New System.Drawing.Point(97, 0)
        Me.filledRect.Name = "filledRect"
        Me.filledRect.Size = New System.Drawing.Size(30, 30)
        Me.filledRect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(210, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(33, 29)
        '
        'loadPicPanel
        '
        Me.loadPicPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.loadPicPanel.Controls.Add(Me.cancelBtn)
        Me.loadPicPanel.Controls.Add(Me.ComboBoxBoards)
        Me.loadPicPanel.Controls.Add(Me.Label2)
        Me.loadPicPanel.Location = New System.Drawing.Point(31, 395)
        Me.loadPicPanel.Name = "loadPicPanel"
        Me.loadPicPanel.Size = New System.Drawing.Size(178, 82)
        Me.loadPicPanel.Visible = False
        '
        'cancelBtn
        '
        Me.cancelBtn.BackColor = System.Drawing.SystemColors.Highlight
        Me.cancelBtn.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cancelBtn.ForeColor = System.Drawing.Color.White
        Me.cancelBtn.Location = New System.Drawing.Point(116, 63)
        Me.cancelBtn.Name = "cancelBtn"
        Me.cancelBtn.Size = New System.Drawing.Size(46, 16)
        Me.cancelBtn.TabIndex = 80
        Me.cancelBtn.Text = "Cancel"
        '
        'ComboBoxBoards
        '
        Me.ComboBoxBoards.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBoxBoards.Location = New System.Drawing.Point(3, 39)
        Me.ComboBoxBoards.Name = "ComboBoxBoards"
        Me.ComboBoxBoards.Size = New System.Drawing.Size(159, 22)
        Me.ComboBoxBoards.TabIndex = 78
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(172, 36)
        Me.Label2.Text = "Which image would you like to load?"
        '
        'enterName
        '
        Me.enterName.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.enterName.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.enterName.Location = New System.Drawing.Point(3, 4)
        Me.enterName.Name = "enterName"
        Me.enterName.Size = New System.Drawing.Size(155, 23)
        Me.enterName.Text = "Please name your picture."
        '
        'saveAsTextBox
        '
        Me.saveAsTextBox.BackColor = System.Drawing.SystemColors.Info
        Me.saveAsTextBox.Location = New System.Drawing.Point(3, 29)
        Me.saveAsTextBox.Name = "saveAsTextBox"
        Me.saveAsTextBox.Size = New System.Drawing.Size(152, 21)
        Me.saveAsTextBox.TabIndex = 22
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button1.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(67, 132)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(46, 16)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Save"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button2.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(3, 132)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(46, 16)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "Cancel"
        '
        'undo_btn
        '
        Me.undo_btn.Image = CType(resources.GetObject("undo_btn.Image"), System.Drawing.Image)
        Me.undo_btn.Location = New System.Drawing.Point(6, 186)
        Me.undo_btn.Name = "undo_btn"
        Me.undo_btn.Size = New System.Drawing.Size(20, 20)
        Me.undo_btn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'activeColorBarTimer
        '
        Me.activeColorBarTimer.Interval = 12
        '
        'eraser_mini
        '
        Me.eraser_mini.Image = CType(resources.GetObject("eraser_mini.Image"), System.Drawing.Image)
        Me.eraser_mini.Location = New System.Drawing.Point(6, 134)
        Me.eraser_mini.Name = "eraser_mini"
        Me.eraser_mini.Size = New System.Drawing.Size(20, 20)
        Me.eraser_mini.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'cancelEraseButton
        '
        Me.cancelEraseButton.BackColor = System.Drawing.SystemColors.Highlight
        Me.cancelEraseButton.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cancelEraseButton.ForeColor = System.Drawing.Color.White
        Me.cancelEraseButton.Location = New System.Drawing.Point(129, 27)
        Me.cancelEraseButton.Name = "cancelEraseButton"
        Me.cancelEraseButton.Size = New System.Drawing.Size(46, 16)
        Me.cancelEraseButton.TabIndex = 39
        Me.cancelEraseButton.Text = "Cancel"
        '
        'noButton
        '
        Me.noButton.BackColor = System.Drawing.SystemColors.Highlight
        Me.noButton.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.noButton.ForeColor = System.Drawing.Color.White
        Me.noButton.Location = New System.Drawing.Point(93, 27)
        Me.noButton.Name = "noButton"
        Me.noButton.Size = New System.Drawing.Size(30, 16)
        Me.noButton.TabIndex = 40
        Me.noButton.Text = "No"
        '
        'yesButton
        '
        Me.yesButton.BackColor = System.Drawing.SystemColors.Highlight
        Me.yesButton.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.yesButton.ForeColor = System.Drawing.Color.White
        Me.yesButton.Location = New System.Drawing.Point(3, 27)
        Me.yesButton.Name = "yesButton"
        Me.yesButton.Size = New System.Drawing.Size(83, 16)
        Me.yesButton.TabIndex = 41
        Me.yesButton.Text = "Yes, erase it!"
        '
        'helpShapePanel
        '
        Me.helpShapePanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.helpShapePanel.Controls.Add(Me.Label3)
        Me.helpShapePanel.Controls.Add(Me.Button3)
        Me.helpShapePanel.Controls.Add(Me.PictureBox8)
        Me.helpShapePanel.Controls.Add(Me.Label10)
        Me.helpShapePanel.Controls.Add(Me.Label9)
        Me.helpShapePanel.Controls.Add(Me.Label8)
        Me.helpShapePanel.Controls.Add(Me.Label7)
        Me.helpShapePanel.Controls.Add(Me.Label6)
        Me.helpShapePanel.Controls.Add(Me.Label5)
        Me.helpShapePanel.Controls.Add(Me.PictureBox7)
        Me.helpShapePanel.Controls.Add(Me.PictureBox6)
        Me.helpShapePanel.Controls.Add(Me.PictureBox5)
        Me.helpShapePanel.Controls.Add(Me.PictureBox4)
        Me.helpShapePanel.Controls.Add(Me.PictureBox3)
        Me.helpShapePanel.Controls.Add(Me.Label4)
        Me.helpShapePanel.Location = New System.Drawing.Point(40, 274)
        Me.helpShapePanel.Name = "helpShapePanel"
        Me.helpShapePanel.Size = New System.Drawing.Size(169, 207)
        Me.helpShapePanel.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(3, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 16)
        Me.Label3.Text = "Selecting A Shape"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button3.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(120, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(46, 16)
        Me.Button3.TabIndex = 40
        Me.Button3.Text = "Hide"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(3, 187)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(30, 189)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 16)
        Me.Label10.Text = "Filled Ellipse"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(30, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 16)
        Me.Label9.Text = "Empty Ellipse"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(30, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 16)
        Me.Label8.Text = "Filled Rectangle"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(30, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 16)
        Me.Label7.Text = "Empty Rectangle"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(30, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 16)
        Me.Label6.Text = "Freehand Line"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(30, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 16)
        Me.Label5.Text = "Straight Line"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(3, 167)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(3, 147)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(3, 127)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(3, 107)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Highlight
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(3, 87)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(3, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 64)
        Me.Label4.Text = "Choose a shape from the toolbar at the top of the screen.  Drag the stylus across" & _
            " the screen to draw it."
        '
        'helpShapeTimer
        '
        Me.helpShapeTimer.Interval = 24
        '
        'helpPencilPanel
        '
        Me.helpPencilPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.helpPencilPanel.Controls.Add(Me.PictureBox9)
        Me.helpPencilPanel.Controls.Add(Me.PictureBox11)
        Me.helpPencilPanel.Controls.Add(Me.PictureBox10)
        Me.helpPencilPanel.Controls.Add(Me.Label11)
        Me.helpPencilPanel.Controls.Add(Me.Button4)
        Me.helpPencilPanel.Controls.Add(Me.Label15)
        Me.helpPencilPanel.Controls.Add(Me.Label16)
        Me.helpPencilPanel.Controls.Add(Me.Label17)
        Me.helpPencilPanel.Controls.Add(Me.Label18)
        Me.helpPencilPanel.Location = New System.Drawing.Point(40, 274)
        Me.helpPencilPanel.Name = "helpPencilPanel"
        Me.helpPencilPanel.Size = New System.Drawing.Size(169, 207)
        Me.helpPencilPanel.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(7, 85)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(12, 16)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(7, 125)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(7, 105)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(3, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 16)
        Me.Label11.Text = "Selecting A Pencil"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button4.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(120, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(46, 16)
        Me.Button4.TabIndex = 40
        Me.Button4.Text = "Hide"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label15.Location = New System.Drawing.Point(30, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 16)
        Me.Label15.Text = "Thickness = 10"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label16.Location = New System.Drawing.Point(30, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 16)
        Me.Label16.Text = "Thickness = 4"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label17.Location = New System.Drawing.Point(30, 87)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 16)
        Me.Label17.Text = "Thickness = 1"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label18.Location = New System.Drawing.Point(3, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(162, 64)
        Me.Label18.Text = "Choose a pencil from the toolbar on the left.  Each pencil draws a line with a spe" & _
            "cified thickness."
        '
        'helpPencilTimer
        '
        Me.helpPencilTimer.Interval = 24
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label20.Location = New System.Drawing.Point(3, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(162, 48)
        Me.Label20.Text = "Choose an icon from the toolbar on the left.  Each icon has a specified function." & _
            ""
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label19.Location = New System.Drawing.Point(30, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(135, 34)
        Me.Label19.Text = "Erase a portion of your picture manually."
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button5.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(120, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(46, 16)
        Me.Button5.TabIndex = 40
        Me.Button5.Text = "Hide"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(3, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 16)
        Me.Label12.Text = "Erase And Undo"
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(8, 70)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'helpUndoPanel
        '
        Me.helpUndoPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.helpUndoPanel.Controls.Add(Me.PictureBox16)
        Me.helpUndoPanel.Controls.Add(Me.Label41)
        Me.helpUndoPanel.Controls.Add(Me.PictureBox15)
        Me.helpUndoPanel.Controls.Add(Me.Label14)
        Me.helpUndoPanel.Controls.Add(Me.PictureBox13)
        Me.helpUndoPanel.Controls.Add(Me.Label13)
        Me.helpUndoPanel.Controls.Add(Me.PictureBox12)
        Me.helpUndoPanel.Controls.Add(Me.Label12)
        Me.helpUndoPanel.Controls.Add(Me.Button5)
        Me.helpUndoPanel.Controls.Add(Me.Label19)
        Me.helpUndoPanel.Controls.Add(Me.Label20)
        Me.helpUndoPanel.Location = New System.Drawing.Point(40, 274)
        Me.helpUndoPanel.Name = "helpUndoPanel"
        Me.helpUndoPanel.Size = New System.Drawing.Size(169, 232)
        Me.helpUndoPanel.Visible = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(8, 198)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label41.Location = New System.Drawing.Point(30, 195)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(135, 30)
        Me.Label41.Text = "Undo up to 100 actions at once."
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(8, 138)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label14.Location = New System.Drawing.Point(30, 135)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(135, 60)
        Me.Label14.Text = "Historical Undo Button.  Undo one action with each press.  Undo also works on save" & _
            "d images."
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(8, 104)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label13.Location = New System.Drawing.Point(30, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(135, 34)
        Me.Label13.Text = "Erase the entire picture and permanently  delete it."
        '
        'helpUndoTimer
        '
        Me.helpUndoTimer.Interval = 24
        '
        'helpColorPanel
        '
        Me.helpColorPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.helpColorPanel.Controls.Add(Me.Label22)
        Me.helpColorPanel.Controls.Add(Me.PictureBox14)
        Me.helpColorPanel.Controls.Add(Me.Label21)
        Me.helpColorPanel.Controls.Add(Me.Button6)
        Me.helpColorPanel.Controls.Add(Me.Label25)
        Me.helpColorPanel.Location = New System.Drawing.Point(40, 274)
        Me.helpColorPanel.Name = "helpColorPanel"
        Me.helpColorPanel.Size = New System.Drawing.Size(169, 207)
        Me.helpColorPanel.Visible = False
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label22.Location = New System.Drawing.Point(29, 133)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(126, 48)
        Me.Label22.Text = "Scrolls the color-wheel to display more colors."
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(3, 134)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(20, 27)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(3, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(117, 16)
        Me.Label21.Text = "Selecting A Color"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button6.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.Location = New System.Drawing.Point(120, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(46, 16)
        Me.Button6.TabIndex = 40
        Me.Button6.Text = "Hide"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label25.Location = New System.Drawing.Point(3, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(162, 112)
        Me.Label25.Text = resources.GetString("Label25.Text")
        '
        'helpColorTimer
        '
        Me.helpColorTimer.Interval = 24
        '
        'helpFaqsPanel
        '
        Me.helpFaqsPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.helpFaqsPanel.Controls.Add(Me.Label29)
        Me.helpFaqsPanel.Controls.Add(Me.Label30)
        Me.helpFaqsPanel.Controls.Add(Me.Label31)
        Me.helpFaqsPanel.Controls.Add(Me.Label32)
        Me.helpFaqsPanel.Controls.Add(Me.Label24)
        Me.helpFaqsPanel.Controls.Add(Me.Label27)
        Me.helpFaqsPanel.Controls.Add(Me.Label23)
        Me.helpFaqsPanel.Controls.Add(Me.Label26)
        Me.helpFaqsPanel.Controls.Add(Me.Button7)
        Me.helpFaqsPanel.Controls.Add(Me.Label28)
        Me.helpFaqsPanel.Location = New System.Drawing.Point(40, 274)
        Me.helpFaqsPanel.Name = "helpFaqsPanel"
        Me.helpFaqsPanel.Size = New System.Drawing.Size(169, 275)
        Me.helpFaqsPanel.Visible = False
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label29.Location = New System.Drawing.Point(0, 171)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 25)
        Me.Label29.Text = "A:"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label30.Location = New System.Drawing.Point(16, 171)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(153, 83)
        Me.Label30.Text = "Select the magnifying glass tool on the left side of the screen.  Select the area " & _
            "to zoom by dragging the stylus across the screen.  "
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label31.Location = New System.Drawing.Point(0, 141)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 25)
        Me.Label31.Text = "Q:"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label32.Location = New System.Drawing.Point(16, 141)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(150, 34)
        Me.Label32.Text = "How do I zoom in on an image? "
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label24.Location = New System.Drawing.Point(0, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 25)
        Me.Label24.Text = "A:"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label27.Location = New System.Drawing.Point(16, 48)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(149, 93)
        Me.Label27.Text = "Iimages are stored in /Program Files/ValleMex/Images as .gif files. Image info" & _
            "rmation is stored in a database file, located in /My Documents."
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label23.Location = New System.Drawing.Point(0, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 25)
        Me.Label23.Text = "Q:"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.Location = New System.Drawing.Point(3, 4)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(117, 16)
        Me.Label26.Text = "FAQS"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button7.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(120, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(46, 16)
        Me.Button7.TabIndex = 40
        Me.Button7.Text = "Hide"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(16, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(148, 34)
        Me.Label28.Text = "Where do my pictures go after being saved?"
        '
        'helpFaqsTimer
        '
        Me.helpFaqsTimer.Interval = 24
        '
        'helpAboutPanel
        '
        Me.helpAboutPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.helpAboutPanel.Controls.Add(Me.Label38)
        Me.helpAboutPanel.Controls.Add(Me.Label34)
        Me.helpAboutPanel.Controls.Add(Me.Label33)
        Me.helpAboutPanel.Controls.Add(Me.Label35)
        Me.helpAboutPanel.Controls.Add(Me.Button8)
        Me.helpAboutPanel.Controls.Add(Me.Label36)
        Me.helpAboutPanel.Controls.Add(Me.Label37)
        Me.helpAboutPanel.Location = New System.Drawing.Point(40, 274)
        Me.helpAboutPanel.Name = "helpAboutPanel"
        Me.helpAboutPanel.Size = New System.Drawing.Size(169, 207)
        Me.helpAboutPanel.Visible = False
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label38.Location = New System.Drawing.Point(4, 162)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(162, 35)
        Me.Label38.Text = "Copyright 2009 Selrelin Software.  All rights reserved."
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label34.Location = New System.Drawing.Point(4, 139)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(162, 18)
        Me.Label34.Text = "Email: info@sketchmaker.example "
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label33.Location = New System.Drawing.Point(4, 104)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(162, 35)
        Me.Label33.Text = "Please visit www.sketchmaker.example for more information."
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label35.Location = New System.Drawing.Point(3, 4)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(117, 16)
        Me.Label35.Text = "About ValleMex"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button8.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(120, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(46, 16)
        Me.Button8.TabIndex = 40
        Me.Button8.Text = "Hide"
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label36.Location = New System.Drawing.Point(3, 68)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(162, 36)
        Me.Label36.Text = "Build 2.0 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Released January 8, 2009"
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label37.Location = New System.Drawing.Point(3, 20)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(162, 42)
        Me.Label37.Text = "ValleMex(TM) is a dynamic drawing application created by Selrelin Software."
        '
        'helpAboutTimer
        '
        Me.helpAboutTimer.Interval = 24
        '
        'undoMany
        '
        Me.undoMany.Image = CType(resources.GetObject("undoMany.Image"), System.Drawing.Image)
        Me.undoMany.Location = New System.Drawing.Point(2, 208)
        Me.undoMany.Name = "undoMany"
        Me.undoMany.Size = New System.Drawing.Size(30, 30)
        Me.undoMany.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'undoPanel
        '
        Me.undoPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.undoPanel.Controls.Add(Me.Button9)
        Me.undoPanel.Controls.Add(Me.Button10)
        Me.undoPanel.Controls.Add(Me.Button11)
        Me.undoPanel.Controls.Add(Me.undoNumericUpDown)
        Me.undoPanel.Controls.Add(Me.Label40)
        Me.undoPanel.Controls.Add(Me.Label39)
        Me.undoPanel.Location = New System.Drawing.Point(28, 274)
        Me.undoPanel.Name = "undoPanel"
        Me.undoPanel.Size = New System.Drawing.Size(184, 56)
        Me.undoPanel.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button9.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(3, 33)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(71, 16)
        Me.Button9.TabIndex = 44
        Me.Button9.Text = "Yes, undo!"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button10.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(94, 33)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(30, 16)
        Me.Button10.TabIndex = 43
        Me.Button10.Text = "No"
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button11.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button11.ForeColor = System.Drawing.Color.White
        Me.Button11.Location = New System.Drawing.Point(131, 33)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(46, 16)
        Me.Button11.TabIndex = 42
        Me.Button11.Text = "Cancel"
        '
        'undoNumericUpDown
        '
        Me.undoNumericUpDown.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.undoNumericUpDown.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.undoNumericUpDown.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.undoNumericUpDown.Location = New System.Drawing.Point(69, 2)
        Me.undoNumericUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.undoNumericUpDown.Name = "undoNumericUpDown"
        Me.undoNumericUpDown.Size = New System.Drawing.Size(64, 23)
        Me.undoNumericUpDown.TabIndex = 3
        Me.undoNumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label40.Location = New System.Drawing.Point(136, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 20)
        Me.Label40.Text = "actions?"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label39.Location = New System.Drawing.Point(3, 4)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(60, 20)
        Me.Label39.Text = "Undo last"
        '
        'savePanel
        '
        Me.savePanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.savePanel.Controls.Add(Me.bmp_RadioButton)
        Me.savePanel.Controls.Add(Me.enterName)
        Me.savePanel.Controls.Add(Me.jpeg_RadioButton)
        Me.savePanel.Controls.Add(Me.saveAsTextBox)
        Me.savePanel.Controls.Add(Me.gif_RadioButton)
        Me.savePanel.Controls.Add(Me.Button1)
        Me.savePanel.Controls.Add(Me.Button2)
        Me.savePanel.Location = New System.Drawing.Point(247, 41)
        Me.savePanel.Name = "savePanel"
        Me.savePanel.Size = New System.Drawing.Size(158, 156)
        Me.savePanel.Visible = False
        '
        'bmp_RadioButton
        '
        Me.bmp_RadioButton.Checked = True
        Me.bmp_RadioButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.bmp_RadioButton.Location = New System.Drawing.Point(3, 110)
        Me.bmp_RadioButton.Name = "bmp_RadioButton"
        Me.bmp_RadioButton.Size = New System.Drawing.Size(65, 20)
        Me.bmp_RadioButton.TabIndex = 54
        Me.bmp_RadioButton.Text = ".bmp"
        '
        'jpeg_RadioButton
        '
        Me.jpeg_RadioButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.jpeg_RadioButton.Location = New System.Drawing.Point(3, 80)
        Me.jpeg_RadioButton.Name = "jpeg_RadioButton"
        Me.jpeg_RadioButton.Size = New System.Drawing.Size(54, 20)
        Me.jpeg_RadioButton.TabIndex = 49
        Me.jpeg_RadioButton.TabStop = False
        Me.jpeg_RadioButton.Text = ".jpeg"
        '
        'gif_RadioButton
        '
        Me.gif_RadioButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gif_RadioButton.Location = New System.Drawing.Point(3, 50)
        Me.gif_RadioButton.Name = "gif_RadioButton"
        Me.gif_RadioButton.Size = New System.Drawing.Size(46, 20)
        Me.gif_RadioButton.TabIndex = 48
        Me.gif_RadioButton.TabStop = False
        Me.gif_RadioButton.Text = ".gif"
        '
        'erasePicPanel
        '
        Me.erasePicPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.erasePicPanel.Controls.Add(Me.Label42)
        Me.erasePicPanel.Controls.Add(Me.yesButton)
        Me.erasePicPanel.Controls.Add(Me.noButton)
        Me.erasePicPanel.Controls.Add(Me.cancelEraseButton)
        Me.erasePicPanel.Location = New System.Drawing.Point(30, 333)
        Me.erasePicPanel.Name = "erasePicPanel"
        Me.erasePicPanel.Size = New System.Drawing.Size(181, 56)
        Me.erasePicPanel.Visible = False
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Label42.Location = New System.Drawing.Point(0, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(123, 20)
        Me.Label42.Text = "Erase entire picture?"
        '
        'helpRenderPanel
        '
        Me.helpRenderPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.helpRenderPanel.Controls.Add(Me.dynamicRenderRadioButton)
        Me.helpRenderPanel.Controls.Add(Me.fastRenderRadioButton)
        Me.helpRenderPanel.Controls.Add(Me.Label44)
        Me.helpRenderPanel.Controls.Add(Me.Label49)
        Me.helpRenderPanel.Controls.Add(Me.Button12)
        Me.helpRenderPanel.Controls.Add(Me.Label50)
        Me.helpRenderPanel.Location = New System.Drawing.Point(39, 271)
        Me.helpRenderPanel.Name = "helpRenderPanel"
        Me.helpRenderPanel.Size = New System.Drawing.Size(169, 275)
        Me.helpRenderPanel.Visible = False
        '
        'dynamicRenderRadioButton
        '
        Me.dynamicRenderRadioButton.Checked = True
        Me.dynamicRenderRadioButton.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.dynamicRenderRadioButton.Location = New System.Drawing.Point(20, 103)
        Me.dynamicRenderRadioButton.Name = "dynamicRenderRadioButton"
        Me.dynamicRenderRadioButton.Size = New System.Drawing.Size(129, 20)
        Me.dynamicRenderRadioButton.TabIndex = 49
        Me.dynamicRenderRadioButton.Text = "Dynamic Redraw"
        '
        'fastRenderRadioButton
        '
        Me.fastRenderRadioButton.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.fastRenderRadioButton.Location = New System.Drawing.Point(20, 38)
        Me.fastRenderRadioButton.Name = "fastRenderRadioButton"
        Me.fastRenderRadioButton.Size = New System.Drawing.Size(100, 20)
        Me.fastRenderRadioButton.TabIndex = 48
        Me.fastRenderRadioButton.TabStop = False
        Me.fastRenderRadioButton.Text = "Fast Render"
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(38, 124)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(117, 58)
        Me.Label44.Text = "(Renders the image in the exact order it was drawn.)"
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label49.Location = New System.Drawing.Point(3, 4)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(117, 16)
        Me.Label49.Text = "Render Options"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button12.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button12.ForeColor = System.Drawing.Color.White
        Me.Button12.Location = New System.Drawing.Point(120, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(46, 16)
        Me.Button12.TabIndex = 40
        Me.Button12.Text = "Hide"
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(38, 60)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(117, 35)
        Me.Label50.Text = "(Load the entire image at one time.)"
        '
        'helpRenderTimer
        '
        Me.helpRenderTimer.Interval = 24
        '
        'helpSaveAsPanel
        '
        Me.helpSaveAsPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.helpSaveAsPanel.Controls.Add(Me.Label46)
        Me.helpSaveAsPanel.Controls.Add(Me.Label45)
        Me.helpSaveAsPanel.Controls.Add(Me.Label1)
        Me.helpSaveAsPanel.Controls.Add(Me.Label43)
        Me.helpSaveAsPanel.Controls.Add(Me.Button13)
        Me.helpSaveAsPanel.Location = New System.Drawing.Point(40, 274)
        Me.helpSaveAsPanel.Name = "helpSaveAsPanel"
        Me.helpSaveAsPanel.Size = New System.Drawing.Size(169, 267)
        Me.helpSaveAsPanel.Visible = False
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label46.Location = New System.Drawing.Point(3, 118)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(149, 136)
        Me.Label46.Text = resources.GetString("Label46.Text")
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label45.Location = New System.Drawing.Point(3, 75)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(166, 43)
        Me.Label45.Text = "Each picture is name ""untitled"" # until it is renamed.  "
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(3, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 48)
        Me.Label1.Text = "All pictures are saved automatically in real time while they are being drawn."
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label43.Location = New System.Drawing.Point(0, 4)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(117, 16)
        Me.Label43.Text = "Saving Pictures "
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button13.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button13.ForeColor = System.Drawing.Color.White
        Me.Button13.Location = New System.Drawing.Point(120, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(46, 16)
        Me.Button13.TabIndex = 40
        Me.Button13.Text = "Hide"
        '
        'helpSaveAsTimer
        '
        Me.helpSaveAsTimer.Interval = 24
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.zoomGlass)
        Me.Panel1.Controls.Add(Me.ruler3)
        Me.Panel1.Controls.Add(Me.ruler1)
        Me.Panel1.Controls.Add(Me.undoMany)
        Me.Panel1.Controls.Add(Me.ruler2)
        Me.Panel1.Controls.Add(Me.eraser_mini)
        Me.Panel1.Controls.Add(Me.eraser)
        Me.Panel1.Controls.Add(Me.undo_btn)
        Me.Panel1.Location = New System.Drawing.Point(0, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(32, 238)
        '
        'zoomGlass
        '
        Me.zoomGlass.Image = CType(resources.GetObject("zoomGlass.Image"), System.Drawing.Image)
        Me.zoomGlass.Location = New System.Drawing.Point(0, 98)
        Me.zoomGlass.Name = "zoomGlass"
        Me.zoomGlass.Size = New System.Drawing.Size(30, 30)
        Me.zoomGlass.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'normalViewButton
        '
        Me.normalViewButton.BackColor = System.Drawing.SystemColors.Highlight
        Me.normalViewButton.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.normalViewButton.ForeColor = System.Drawing.Color.White
        Me.normalViewButton.Location = New System.Drawing.Point(5, 5)
        Me.normalViewButton.Name = "normalViewButton"
        Me.normalViewButton.Size = New System.Drawing.Size(60, 16)
        Me.normalViewButton.TabIndex = 45
        Me.normalViewButton.Text = "Zoom Out"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = " ||BITMAP |*.bmp|GIF |*.gif|JPEG |*.jpg|All Files |*.*"
        Me.OpenFileDialog1.InitialDirectory = "My Pictures"
        '
        'undoPanelTimer
        '
        Me.undoPanelTimer.Interval = 24
        '
        'erasePicPanelTimer
        '
        Me.erasePicPanelTimer.Interval = 24
        '
        'loadPicPanelTimer
        '
        Me.loadPicPanelTimer.Interval = 12
        '
        'savePanelTimer
        '
        Me.savePanelTimer.Interval = 24
        '
        'normalViewPanel
        '
        Me.normalViewPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.normalViewPanel.Controls.Add(Me.normalViewButton)
        Me.normalViewPanel.Location = New System.Drawing.Point(250, 242)
        Me.normalViewPanel.Name = "normalViewPanel"
        Me.normalViewPanel.Size = New System.Drawing.Size(70, 26)
        Me.normalViewPanel.Visible = False
        '
        'normalViewTimer
        '
        Me.normalViewTimer.Interval = 24
        '
        'ImportPanel
        '
        Me.ImportPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ImportPanel.Controls.Add(Me.file_RadioButton)
        Me.ImportPanel.Controls.Add(Me.thumb_RadioButton)
        Me.ImportPanel.Controls.Add(Me.Label48)
        Me.ImportPanel.Controls.Add(Me.Button14)
        Me.ImportPanel.Controls.Add(Me.Label51)
        Me.ImportPanel.Controls.Add(Me.Label47)
        Me.ImportPanel.Location = New System.Drawing.Point(246, 30)
        Me.ImportPanel.Name = "ImportPanel"
        Me.ImportPanel.Size = New System.Drawing.Size(169, 240)
        Me.ImportPanel.Visible = False
        '
        'file_RadioButton
        '
        Me.file_RadioButton.Checked = True
        Me.file_RadioButton.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.file_RadioButton.Location = New System.Drawing.Point(4, 159)
        Me.file_RadioButton.Name = "file_RadioButton"
        Me.file_RadioButton.Size = New System.Drawing.Size(129, 20)
        Me.file_RadioButton.TabIndex = 49
        Me.file_RadioButton.Text = "File View"
        '
        'thumb_RadioButton
        '
        Me.thumb_RadioButton.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.thumb_RadioButton.Location = New System.Drawing.Point(4, 28)
        Me.thumb_RadioButton.Name = "thumb_RadioButton"
        Me.thumb_RadioButton.Size = New System.Drawing.Size(129, 20)
        Me.thumb_RadioButton.TabIndex = 48
        Me.thumb_RadioButton.TabStop = False
        Me.thumb_RadioButton.Text = "Thumbnail View"
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label48.Location = New System.Drawing.Point(3, 4)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(117, 16)
        Me.Label48.Text = "Import Options"
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.SystemColors.Highlight
        Me.Button14.Font = New System.Drawing.Font("Futura Bk", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button14.ForeColor = System.Drawing.Color.White
        Me.Button14.Location = New System.Drawing.Point(120, 3)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(46, 16)
        Me.Button14.TabIndex = 40
        Me.Button14.Text = "Hide"
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(7, 50)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(159, 106)
        Me.Label51.Text = "Displays a small picture of the first 18 files in a folder. The program will disp" & _
            "lay only image folders inside of the /My Documents folder. This setting works be" & _
            "st when other programs are closed. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(9, 180)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(153, 58)
        Me.Label47.Text = "This is the default viewer.  It displays only file names in a folder."
        '
        'ImportTimer
        '
        Me.ImportTimer.Interval = 24
        '
        'TrialTimer
        '
        Me.TrialTimer.Interval = 1000
        '
        'home
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.normalViewPanel)
        Me.Controls.Add(Me.undoPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.erasePicPanel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.colorBar)
        Me.Controls.Add(Me.helpUndoPanel)
        Me.Controls.Add(Me.helpColorPanel)
        Me.Controls.Add(Me.helpPencilPanel)
        Me.Controls.Add(Me.helpShapePanel)
        Me.Controls.Add(Me.helpSaveAsPanel)
        Me.Controls.Add(Me.savePanel)
        Me.Controls.Add(Me.loadPicPanel)
        Me.Controls.Add(Me.helpRenderPanel)
        Me.Controls.Add(Me.helpAboutPanel)
        Me.Controls.Add(Me.ImportPanel)
        Me.Controls.Add(Me.helpFaqsPanel)
        Me.Font = New System.Drawing.Font("Futura Bk", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "home"
        Me.Text = "ValleMex Trial"
        Me.colorBar.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.loadPicPanel.ResumeLayout(False)
        Me.helpShapePanel.ResumeLayout(False)
        Me.helpPencilPanel.ResumeLayout(False)
        Me.helpUndoPanel.ResumeLayout(False)
        Me.helpColorPanel.ResumeLayout(False)
        Me.helpFaqsPanel.ResumeLayout(False)
        Me.helpAboutPanel.ResumeLayout(False)
        Me.undoPanel.ResumeLayout(False)
        Me.savePanel.ResumeLayout(False)
        Me.erasePicPanel.ResumeLayout(False)
        Me.helpRenderPanel.ResumeLayout(False)
        Me.helpSaveAsPanel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.normalViewPanel.ResumeLayout(False)
        Me.ImportPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
