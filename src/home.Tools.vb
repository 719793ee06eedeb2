' Handles the drawing toolbar and palette, and stores or removes pictures in local SQL Server CE
' database files. Each tool, color and pen-width click first resets its whole button group to the
' plain images, then lights the clicked button and updates shared form state: activeTool,
' currentColor, pentip, penColor and br. Color codes 1 to 16 in currentColor are the link between
' the color buttons and the width buttons, which rebuild penColor from that code. writeInfo2 adds
' one row to the shape table, and deletePic removes a picture's rows from three tables in two
' database files and then its GIF file. The Left/Top property pairs and colorBarTimer_Tick move
' panels by a fixed step per timer tick.
Imports System.IO
Imports System.Data.SqlServerCe

Partial Public Class home
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Stores the segment from (line1_x1, line1_y1) to the current mouse position as one shape row,
    ''' with the current pen width and color code. Only pic_name is bound as a parameter; the other
    ''' seven values are concatenated into the SQL text as quoted literals.
    ''' </summary>
    Public Sub writeInfo2()

        ' Set before the SQL is built, so every row written here gets shape_type 6. The field
        ' keeps the value 6 after the call returns.
        activeToolNumber = 6
        ' Each call opens its own connection and closes it at the end; no connection is kept on
        ' the form.
        Dim conn As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        conn.Open()

        Dim comm As SqlCeCommand
        Dim rs As SqlCeDataReader

        'write to shapes
        Dim sql As String = "INSERT INTO shape (pic_name,x1,y1,x2,y2,pen_tip,current_color,shape_type) VALUES "
        ' Example: with line1_x1 = 10, line1_y1 = 20, mouse at (50, 60), pentip 4 and currentColor
        ' 2, the string built below ends in (@pic_name,'10',' 20','50','60','4','2','6 ').
        sql += "(@pic_name"
        sql += ","
        sql += "'" & line1_x1
        sql += "',"
        sql += "' " & line1_y1
        sql += "',"
        sql += "'" & mouseXpos
        sql += "',"
        sql += "'" & mouseYpos
        sql += "',"
        sql += "'" & pentip
        sql += "',"
        sql += "'" & currentColor
        sql += "',"
        sql += "'" & activeToolNumber
        sql += " ') "
        comm = New SqlCeCommand(sql, conn)
        ' If(newPicName, "") binds an empty string when newPicName is Nothing, so the command
        ' always has a non-null parameter value.
        comm.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        ' ExecuteReader runs the INSERT. The reader must be closed before the connection, which is
        ' the order used here and in the other database methods.
        rs = comm.ExecuteReader()
        rs.Close()
        conn.Close()


    End Sub


    ''' <summary>
    ''' Every tool handler follows the same order: set mouseOn to 1, reset all tool images, set
    ''' activeTool, then load the "_on" image. Calling deselectAllTools after the image line would
    ''' overwrite the highlight.
    ''' </summary>
    Private Sub straight_line_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles straight_line.Click
        'straight line tool
        mouseOn = 1
        deselectAllTools()
        ' The activeTool strings set in this file are "straight_line", "curved_line", "rectangle",
        ' "filledrectangle", "circle" and "filledcircle". The filled variants are written without
        ' an underscore.
        activeTool = "straight_line"
        straight_line.Image = New Bitmap(strAppDir & "/straight_line_on.jpg")


    End Sub

    ''' <summary>
    ''' Same pattern as straight_line_Click, selecting the curved line tool.
    ''' </summary>
    Private Sub curved_line_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles curved_line.Click
        'curved line tool
        mouseOn = 1
        deselectAllTools()
        activeTool = "curved_line"
        curved_line.Image = New Bitmap(strAppDir & "/curved_line_on.jpg")

    End Sub

    ''' <summary>
    ''' Same pattern, selecting the outline rectangle tool.
    ''' </summary>
    Private Sub rectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectangle.Click
        'rectangle
        mouseOn = 1
        deselectAllTools()
        activeTool = "rectangle"
        rectangle.Image = New Bitmap(strAppDir & "/rectangle_on.jpg")
    End Sub

    ''' <summary>
    ''' Same pattern, selecting the filled rectangle; the image files use the "rectangle_filled"
    ''' naming while activeTool is "filledrectangle".
    ''' </summary>
    Private Sub filledRect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filledRect.Click
        'filled rectangle

        mouseOn = 1
        deselectAllTools()
        activeTool = "filledrectangle"

        filledRect.Image = New Bitmap(strAppDir & "/rectangle_filled_on.jpg")

    End Sub

    ''' <summary>
    ''' Loads a fresh Bitmap from strAppDir for each of the seven tool buttons, eraser included. It
    ''' is called before any tool is highlighted, so only one tool image shows the "_on" state.
    ''' </summary>
    Public Sub deselectAllTools()
        'deselect all tool images

        curved_line.Image = New Bitmap(strAppDir & "/curved_line.jpg")
        straight_line.Image = New Bitmap(strAppDir & "/straight_line.jpg")
        eraser.Image = New Bitmap(strAppDir & "/eraser.jpg")
        rectangle.Image = New Bitmap(strAppDir & "/rectangle.jpg")
        circle.Image = New Bitmap(strAppDir & "/circle.jpg")
        filledRect.Image = New Bitmap(strAppDir & "/rectangle_filled.jpg")
        filledCircle.Image = New Bitmap(strAppDir & "/circle_filled.jpg")

    End Sub

    ''' <summary>
    ''' Resets all sixteen color swatches to their unselected images. Each color handler calls this
    ''' before loading its own "_on" image.
    ''' </summary>
    Public Sub deselectAllColors()
        'deselect all colors

        black.Image = New Bitmap(strAppDir & "/toolcolor_black.jpg")
        blue.Image = New Bitmap(strAppDir & "/toolcolor_blue.jpg")
        red.Image = New Bitmap(strAppDir & "/toolcolor_red.jpg")
        green.Image = New Bitmap(strAppDir & "/toolcolor_green.jpg")
        white.Image = New Bitmap(strAppDir & "/toolcolor_white.jpg")

        ' The tan control uses the orange image files, and tan_Click selects Color.Orange with
        ' code 6.
        tan.Image = New Bitmap(strAppDir & "/toolcolor_orange.jpg")
        brown.Image = New Bitmap(strAppDir & "/toolcolor_brown.jpg")
        purple.Image = New Bitmap(strAppDir & "/toolcolor_purple.jpg")
        pink.Image = New Bitmap(strAppDir & "/toolcolor_pink.jpg")
        yellow.Image = New Bitmap(strAppDir & "/toolcolor_yellow.jpg")
        grey.Image = New Bitmap(strAppDir & "/toolcolor_grey.jpg")

        aqua.Image = New Bitmap(strAppDir & "/toolcolor_aqua.jpg")
        fuchsia.Image = New Bitmap(strAppDir & "/toolcolor_fuchsia.jpg")
        navy.Image = New Bitmap(strAppDir & "/toolcolor_navy.jpg")
        olive.Image = New Bitmap(strAppDir & "/toolcolor_olive.jpg")
        teal.Image = New Bitmap(strAppDir & "/toolcolor_teal.jpg")

    End Sub

    ''' <summary>
    ''' Resets the three width rulers together with the eraser, eraser_mini, undo_btn, undoMany and
    ''' zoomGlass images, so these buttons share one highlight group. The eraser image is also reset
    ''' by deselectAllTools.
    ''' </summary>
    Public Sub deselectAllRulers()
        'deslect all rulers
        ruler1.Image = New Bitmap(strAppDir & "/ruler_thickness1.jpg")
        ruler2.Image = New Bitmap(strAppDir & "/ruler_thickness2.jpg")
        ruler3.Image = New Bitmap(strAppDir & "/ruler_thickness3.jpg")
        eraser.Image = New Bitmap(strAppDir & "/eraser.jpg")
        eraser_mini.Image = New Bitmap(strAppDir & "/eraser_mini.jpg")
        undo_btn.Image = New Bitmap(strAppDir & "/undo_mini.jpg")
        undoMany.Image = New Bitmap(strAppDir & "/undo.jpg")
        zoomGlass.Image = New Bitmap(strAppDir & "/magGlass.jpg")

    End Sub

    ''' <summary>
    ''' Lights the eraser within the ruler group and starts the erase-picture panel. panel_ymov is
    ''' set to -2 before the panel's timer is enabled, the same value MenuItem3_Click uses for
    ''' loadPicPanel.
    ''' </summary>
    Private Sub eraser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eraser.Click
        deselectAllRulers()

        eraser.Image = New Bitmap(strAppDir & "/eraser_on.jpg")

        panel_ymov = -2
        ' Brings the panel in front of the other controls before it is made visible, so it is not
        ' hidden behind the canvas or toolbars.
        erasePicPanel.BringToFront()
        erasePicPanel.Visible = True
        erasePicPanelTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Every color handler follows this pattern: stop the color bar, reset the swatches, light this
    ''' swatch, rebuild penColor and br in the chosen color, store the color code and clear
    ''' eraserUsedLast.
    ''' </summary>
    Private Sub red_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles red.Click
        ' Disabling the timer freezes colorBar wherever it is, so picking a color stops a slide
        ' that is in progress.
        colorBarTimer.Enabled = False

        deselectAllColors()

        red.Image = New Bitmap(strAppDir & "/toolcolor_red_on.jpg")

        ' The width comes from the current pentip, so changing the color keeps the width chosen on
        ' the rulers.
        penColor = New Pen(Color.Red, pentip)
        br = New SolidBrush(Color.Red)

        ' Color codes set by these handlers: 1 black, 2 blue, 3 green, 4 red, 5 white, 6 orange, 7
        ' brown, 8 purple, 9 pink, 10 yellow, 11 grey. The ruler handlers also map 12 to 16 (aqua,
        ' fuchsia, navy, olive, teal).
        currentColor = 4
        ' Clearing the flag stops a later ruler click from replacing this choice with oldColor.
        eraserUsedLast = 0
    End Sub

    Private Sub black_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles black.Click
        colorBarTimer.Enabled = False
        'choose black as color
        deselectAllColors()
        black.Image = New Bitmap(strAppDir & "/toolcolor_black_on.jpg")

        penColor = New Pen(Color.Black, pentip)
        br = New SolidBrush(Color.Black)

        currentColor = 1
        eraserUsedLast = 0
    End Sub

    Private Sub blue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blue.Click
        colorBarTimer.Enabled = False
        'choose blue as color
        deselectAllColors()
        blue.Image = New Bitmap(strAppDir & "/toolcolor_blue_on.jpg")

        penColor = New Pen(Color.Blue, pentip)
        br = New SolidBrush(Color.Blue)

        currentColor = 2
        eraserUsedLast = 0
    End Sub

    Private Sub green_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles green.Click
        colorBarTimer.Enabled = False
        'choose green as color
        deselectAllColors()
        green.Image = New Bitmap(strAppDir & "/toolcolor_green_on.jpg")

        ' Green uses Color.LightGreen for both penColor and br, and the ruler handlers use the
        ' same shade for code 3.
        penColor = New Pen(Color.LightGreen, pentip)
        br = New SolidBrush(Color.LightGreen)

        currentColor = 3
        eraserUsedLast = 0
    End Sub

    ''' <summary>
    ''' Width rulers set pentip to 1, 4 or 10 and then rebuild penColor, because the pen was built
    ''' with the old width. br is not rebuilt here.
    ''' </summary>
    Private Sub ruler1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ruler1.Click
        deselectAllRulers()
        ruler1.Image = New Bitmap(strAppDir & "/ruler_thickness1_on.jpg")
        pentip = 1
        mouseOn = 1
        ' If the eraser was the last thing used, currentColor is restored from oldColor and the
        ' flag is cleared before the color code is mapped to a pen.
        If eraserUsedLast = 1 Then
            currentColor = oldColor
            eraserUsedLast = 0
        End If

        ' getLastColor runs between that restore and the mapping below; whatever value
        ' currentColor holds after it decides the pen color.
        getLastColor()

        ' Maps the color code to a Color. Example: blue chosen earlier (code 2), then ruler1 gives
        ' New Pen(Color.Blue, 1). Any code outside 1 to 16 matches no branch, and penColor keeps
        ' its previous color and width.
        If currentColor = 1 Then
            penColor = New Pen(Color.Black, pentip)
        ElseIf currentColor = 2 Then
            penColor = New Pen(Color.Blue, pentip)
        ElseIf currentColor = 3 Then
            penColor = New Pen(Color.LightGreen, pentip)
        ElseIf currentColor = 4 Then
            penColor = New Pen(Color.Red, pentip)
        ElseIf currentColor = 5 Then
            penColor = New Pen(Color.White, pentip)
        ElseIf currentColor = 6 Then
            penColor = New Pen(Color.Orange, pentip)
        ElseIf currentColor = 7 Then
            penColor = New Pen(Color.Brown, pentip)
        ElseIf currentColor = 8 Then
            penColor = New Pen(Color.Purple, pentip)
        ElseIf currentColor = 9 Then
            penColor = New Pen(Color.Pink, pentip)
        ElseIf currentColor = 10 Then
            penColor = New Pen(Color.Yellow, pentip)
        ElseIf currentColor = 11 Then
            penColor = New Pen(Color.Gray, pentip)
        ElseIf currentColor = 12 Then
            penColor = New Pen(Color.Aqua, pentip)
        ElseIf currentColor = 13 Then
            penColor = New Pen(Color.Fuchsia, pentip)
        ElseIf currentColor = 14 Then
            penColor = New Pen(Color.Navy, pentip)
        ElseIf currentColor = 15 Then
            penColor = New Pen(Color.Olive, pentip)
        ElseIf currentColor = 16 Then
            penColor = New Pen(Color.Teal, pentip)
        End If

    End Sub

    ''' <summary>
    ''' Same as ruler1_Click with a pen width of 4.
    ''' </summary>
    Private Sub ruler2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ruler2.Click
        deselectAllRulers()
        ruler2.Image = New Bitmap(strAppDir & "/ruler_thickness2_on.jpg")
        pentip = 4
        mouseOn = 1
        If eraserUsedLast = 1 Then
            currentColor = oldColor
            eraserUsedLast = 0
        End If

        getLastColor()

        ' Example: after red (code 4), this builds New Pen(Color.Red, 4).
        If currentColor = 1 Then
            penColor = New Pen(Color.Black, pentip)
        ElseIf currentColor = 2 Then
            penColor = New Pen(Color.Blue, pentip)
        ElseIf currentColor = 3 Then
            penColor = New Pen(Color.LightGreen, pentip)
        ElseIf currentColor = 4 Then
            penColor = New Pen(Color.Red, pentip)
        ElseIf currentColor = 5 Then
            penColor = New Pen(Color.White, pentip)
        ElseIf currentColor = 6 Then
            penColor = New Pen(Color.Orange, pentip)
        ElseIf currentColor = 7 Then
            penColor = New Pen(Color.Brown, pentip)
        ElseIf currentColor = 8 Then
            penColor = New Pen(Color.Purple, pentip)
        ElseIf currentColor = 9 Then
            penColor = New Pen(Color.Pink, pentip)
        ElseIf currentColor = 10 Then
            penColor = New Pen(Color.Yellow, pentip)
        ElseIf currentColor = 11 Then
            penColor = New Pen(Color.Gray, pentip)
        ElseIf currentColor = 12 Then
            penColor = New Pen(Color.Aqua, pentip)
        ElseIf currentColor = 13 Then
            penColor = New Pen(Color.Fuchsia, pentip)
        ElseIf currentColor = 14 Then
            penColor = New Pen(Color.Navy, pentip)
        ElseIf currentColor = 15 Then
            penColor = New Pen(Color.Olive, pentip)
        ElseIf currentColor = 16 Then
            penColor = New Pen(Color.Teal, pentip)
        End If

    End Sub

    ''' <summary>
    ''' Same as ruler1_Click with the widest pen, 10.
    ''' </summary>
    Private Sub ruler3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ruler3.Click
        deselectAllRulers()
        ruler3.Image = New Bitmap(strAppDir & "/ruler_thickness3_on.jpg")
        pentip = 10
        mouseOn = 1
        If eraserUsedLast = 1 Then
            currentColor = oldColor
            eraserUsedLast = 0
        End If
        getLastColor()

        ' Example: after yellow (code 10), this builds New Pen(Color.Yellow, 10).
        If currentColor = 1 Then
            penColor = New Pen(Color.Black, pentip)
        ElseIf currentColor = 2 Then
            penColor = New Pen(Color.Blue, pentip)
        ElseIf currentColor = 3 Then
            penColor = New Pen(Color.LightGreen, pentip)
        ElseIf currentColor = 4 Then
            penColor = New Pen(Color.Red, pentip)
        ElseIf currentColor = 5 Then
            penColor = New Pen(Color.White, pentip)
        ElseIf currentColor = 6 Then
            penColor = New Pen(Color.Orange, pentip)
        ElseIf currentColor = 7 Then
            penColor = New Pen(Color.Brown, pentip)
        ElseIf currentColor = 8 Then
            penColor = New Pen(Color.Purple, pentip)
        ElseIf currentColor = 9 Then
            penColor = New Pen(Color.Pink, pentip)
        ElseIf currentColor = 10 Then
            penColor = New Pen(Color.Yellow, pentip)
        ElseIf currentColor = 11 Then
            penColor = New Pen(Color.Gray, pentip)
        ElseIf currentColor = 12 Then
            penColor = New Pen(Color.Aqua, pentip)
        ElseIf currentColor = 13 Then
            penColor = New Pen(Color.Fuchsia, pentip)
        ElseIf currentColor = 14 Then
            penColor = New Pen(Color.Navy, pentip)
        ElseIf currentColor = 15 Then
            penColor = New Pen(Color.Olive, pentip)
        ElseIf currentColor = 16 Then
            penColor = New Pen(Color.Teal, pentip)
        End If

    End Sub

    ''' <summary>
    ''' Same tool pattern, selecting the outline circle.
    ''' </summary>
    Private Sub circle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles circle.Click
        'circle tool
        mouseOn = 1
        deselectAllTools()
        activeTool = "circle"
        circle.Image = New Bitmap(strAppDir & "/circle_on.jpg")

    End Sub

    ''' <summary>
    ''' White uses code 5. Its pen and brush are built the same way as the other colors.
    ''' </summary>
    Private Sub white_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles white.Click
        colorBarTimer.Enabled = False
        'choose white as color
        deselectAllColors()
        white.Image = New Bitmap(strAppDir & "/toolcolor_white_on.jpg")

        penColor = New Pen(Color.White, pentip)
        br = New SolidBrush(Color.White)

        currentColor = 5
        eraserUsedLast = 0
    End Sub

    ''' <summary>
    ''' Removes everything stored under newPicName: shape rows and pictures rows in p_sketch_dbase,
    ''' bg_pics rows in p_sketch2_dbase, and then the GIF in the Images folder. After that it clears
    ''' the drawing surfaces and calls getLastTool and getLastRuler. newBgStatus is reset first.
    ''' </summary>
    Public Sub deletePic()
        newBgStatus = 0

        Dim conn As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        conn.Open()

        Dim comm As SqlCeCommand
        Dim rs As SqlCeDataReader
        Dim sql As String
        Dim newstring As String


        ' The delete runs against shape before pictures; each statement is its own command with no
        ' shared transaction.
        sql = "DELETE FROM shape WHERE pic_name = "
        sql += "@pic_name"
        sql += " "
        comm = New SqlCeCommand(sql, conn)
        ' Binds an empty string when newPicName is Nothing, so the delete then matches only rows
        ' whose pic_name is empty.
        comm.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        rs = comm.ExecuteReader()
        rs.Close()
        conn.Close()

        ' A new connection is opened for each table. The previous one has already been closed
        ' along with its reader.
        conn = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        conn.Open()
        sql = "DELETE FROM pictures WHERE pic_name = "
        sql += "@pic_name"
        sql += " "
        comm = New SqlCeCommand(sql, conn)
        comm.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        rs = comm.ExecuteReader()
        rs.Close()
        conn.Close()


        ' bg_pics is in a second database file, so it needs a connection with a different Data
        ' Source.
        conn = New SqlCeConnection("Data Source=\My Documents\p_sketch2_dbase.sdf")
        conn.Open()
        sql = "DELETE FROM bg_pics WHERE pic_name = "
        sql += "@pic_name"
        sql += " "
        comm = New SqlCeCommand(sql, conn)
        comm.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        rs = comm.ExecuteReader()
        rs.Close()
        conn.Close()

        ' Unlike the parameter lines, this calls TrimEnd on newPicName directly, so the name must
        ' not be Nothing here. Trailing whitespace is removed before the file name is built.
        newstring = newPicName.TrimEnd
        'delete the file
        If File.Exists(strAppDir + "/Images/" & newstring & ".gif") Then
            File.Delete(strAppDir + "/Images/" & newstring & ".gif")
        Else
            ' Only when no GIF exists, the straight line tool is made active and its "_on" image
            ' is loaded.
            activeTool = "straight_line"
            straight_line.Image = New Bitmap(strAppDir & "/straight_line_on.jpg")
        End If


        ' The buffer and form surfaces are cleared only when m_BufferGraphics has been created;
        ' both are filled with the form's BackColor.
        If m_BufferGraphics Is Nothing Then
        Else
            m_BufferGraphics.Clear(BackColor)
            formGraphics.Clear(BackColor)
        End If

        ' Runs on both file branches, after the database rows and the surfaces have been cleared.
        getLastTool()
        getLastRuler()

    End Sub

    ''' <summary>
    ''' These property pairs expose a control's Left and Top as plain integers. Timer code can then
    ''' move a control with arithmetic such as colorBar_ypos = colorBar_ypos + ymov, and setting one
    ''' moves the control at once.
    ''' </summary>
    Property colorBar_xpos() As Integer
        Get
            Return colorBar.Left
        End Get

        Set(ByVal value As Integer)
            colorBar.Left = value
        End Set
    End Property
    Property colorBar_ypos() As Integer
        Get
            Return colorBar.Top
        End Get

        Set(ByVal value As Integer)
            colorBar.Top = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the pink swatch's position separately from colorBar.
    ''' </summary>
    Property pink_xpos() As Integer
        Get
            Return pink.Left
        End Get

        Set(ByVal value As Integer)
            pink.Left = value
        End Set
    End Property
    Property pink_ypos() As Integer
        Get
            Return pink.Top
        End Get

        Set(ByVal value As Integer)
            pink.Top = value
        End Set
    End Property
    ''' <summary>
    ''' The help panels each get an x/y pair with the same get/set shape as colorBar.
    ''' </summary>
    Property helpShapePanel_xpos() As Integer
        Get
            Return helpShapePanel.Left
        End Get

        Set(ByVal value As Integer)
            helpShapePanel.Left = value
        End Set
    End Property
    Property helpShapePanel_ypos() As Integer
        Get
            Return helpShapePanel.Top
        End Get

        Set(ByVal value As Integer)
            helpShapePanel.Top = value
        End Set
    End Property
    Property helpPencilPanel_xpos() As Integer
        Get
            Return helpPencilPanel.Left
        End Get

        Set(ByVal value As Integer)
            helpPencilPanel.Left = value
        End Set
    End Property
    Property helpPencilPanel_ypos() As Integer
        Get
            Return helpPencilPanel.Top
        End Get

        Set(ByVal value As Integer)
            helpPencilPanel.Top = value
        End Set
    End Property
    Property helpUndoPanel_xpos() As Integer
        Get
            Return helpUndoPanel.Left
        End Get

        Set(ByVal value As Integer)
            helpUndoPanel.Left = value
        End Set
    End Property
    Property helpUndoPanel_ypos() As Integer
        Get
            Return helpUndoPanel.Top
        End Get

        Set(ByVal value As Integer)
            helpUndoPanel.Top = value
        End Set
    End Property
    Property helpColorPanel_xpos() As Integer
        Get
            Return helpColorPanel.Left
        End Get

        Set(ByVal value As Integer)
            helpColorPanel.Left = value
        End Set
    End Property
    Property helpColorPanel_ypos() As Integer
        Get
            Return helpColorPanel.Top
        End Get

        Set(ByVal value As Integer)
            helpColorPanel.Top = value
        End Set
    End Property
    Property helpFaqsPanel_xpos() As Integer
        Get
            Return helpFaqsPanel.Left
        End Get

        Set(ByVal value As Integer)
            helpFaqsPanel.Left = value
        End Set
    End Property
    Property helpFaqsPanel_ypos() As Integer
        Get
            Return helpFaqsPanel.Top
        End Get

        Set(ByVal value As Integer)
            helpFaqsPanel.Top = value
        End Set
    End Property
    Property helpAboutPanel_xpos() As Integer
        Get
            Return helpAboutPanel.Left
        End Get

        Set(ByVal value As Integer)
            helpAboutPanel.Left = value
        End Set
    End Property
    Property helpAboutPanel_ypos() As Integer
        Get
            Return helpAboutPanel.Top
        End Get

        Set(ByVal value As Integer)
            helpAboutPanel.Top = value
        End Set
    End Property
    Property helpRenderPanel_xpos() As Integer
        Get
            Return helpRenderPanel.Left
        End Get

        Set(ByVal value As Integer)
            helpRenderPanel.Left = value
        End Set
    End Property
    Property helpRenderPanel_ypos() As Integer
        Get
            Return helpRenderPanel.Top
        End Get

        Set(ByVal value As Integer)
            helpRenderPanel.Top = value
        End Set
    End Property
    Property helpSaveAsPanel_xpos() As Integer
        Get
            Return helpSaveAsPanel.Left
        End Get

        Set(ByVal value As Integer)
            helpSaveAsPanel.Left = value
        End Set
    End Property
    Property helpSaveAsPanel_ypos() As Integer
        Get
            Return helpSaveAsPanel.Top
        End Get

        Set(ByVal value As Integer)
            helpSaveAsPanel.Top = value
        End Set
    End Property
    ''' <summary>
    ''' Position pairs for the undo, erase, load, save, normal-view and import panels follow the
    ''' same pattern.
    ''' </summary>
    Property undoPanel_xpos() As Integer
        Get
            Return undoPanel.Left
        End Get

        Set(ByVal value As Integer)
            undoPanel.Left = value
        End Set
    End Property
    Property undoPanel_ypos() As Integer
        Get
            Return undoPanel.Top
        End Get

        Set(ByVal value As Integer)
            undoPanel.Top = value
        End Set
    End Property
    Property erasePicPanel_xpos() As Integer
        Get
            Return erasePicPanel.Left
        End Get

        Set(ByVal value As Integer)
            erasePicPanel.Left = value
        End Set
    End Property
    Property erasePicPanel_ypos() As Integer
        Get
            Return erasePicPanel.Top
        End Get

        Set(ByVal value As Integer)
            erasePicPanel.Top = value
        End Set
    End Property
    Property loadPicPanel_xpos() As Integer
        Get
            Return loadPicPanel.Left
        End Get

        Set(ByVal value As Integer)
            loadPicPanel.Left = value
        End Set
    End Property
    Property loadPicPanel_ypos() As Integer
        Get
            Return loadPicPanel.Top
        End Get

        Set(ByVal value As Integer)
            loadPicPanel.Top = value
        End Set
    End Property
    Property savePanel_xpos() As Integer
        Get
            Return savePanel.Left
        End Get

        Set(ByVal value As Integer)
            savePanel.Left = value
        End Set
    End Property
    Property savePanel_ypos() As Integer
        Get
            Return savePanel.Top
        End Get

        Set(ByVal value As Integer)
            savePanel.Top = value
        End Set
    End Property
    Property normalViewPanel_xpos() As Integer
        Get
            Return normalViewPanel.Left
        End Get

        Set(ByVal value As Integer)
            normalViewPanel.Left = value
        End Set
    End Property
    Property normalViewPanel_ypos() As Integer
        Get
            Return normalViewPanel.Top
        End Get

        Set(ByVal value As Integer)
            normalViewPanel.Top = value
        End Set
    End Property
    Property ImportPanel_xpos() As Integer
        Get
            Return ImportPanel.Left
        End Get

        Set(ByVal value As Integer)
            ImportPanel.Left = value
        End Set
    End Property
    Property ImportPanel_ypos() As Integer
        Get
            Return ImportPanel.Top
        End Get

        Set(ByVal value As Integer)
            ImportPanel.Top = value
        End Set
    End Property

    ''' <summary>
    ''' Moves colorBar by ymov pixels each tick and stops the timer at either end of its travel. The
    ''' upper limit is 10.5 swatch heights above startColorBarYpos, and the lower limit is
    ''' startColorBarYpos itself.
    ''' </summary>
    Private Sub colorBarTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colorBarTimer.Tick
        colorBar_ypos = colorBar_ypos + ymov

        ' The comparison is done in Double because of the 10.5 factor. Example: start 200,
        ' black.Height 20 gives a limit of -10. Stepping by -2, the bar passes -10 and stops at
        ' -12, because the check comes after the move.
        If colorBar_ypos < startColorBarYpos - (black.Height * 10.5) Then
            colorBarTimer.Enabled = False

        End If

        ' Moving down by 2 from an even position above the start, the bar stops at 202 with start
        ' 200, so it rests one step past the start.
        If colorBar_ypos > startColorBarYpos Then
            colorBarTimer.Enabled = False
        End If
    End Sub

    Private Sub tan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tan.Click
        colorBarTimer.Enabled = False
        'choose orange as color
        deselectAllColors()
        tan.Image = New Bitmap(strAppDir & "/toolcolor_orange_on.jpg")

        penColor = New Pen(Color.Orange, pentip)
        br = New SolidBrush(Color.Orange)

        currentColor = 6
        eraserUsedLast = 0
    End Sub

    Private Sub brown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brown.Click
        colorBarTimer.Enabled = False
        'choose brown as color
        deselectAllColors()
        brown.Image = New Bitmap(strAppDir & "/toolcolor_brown_on.jpg")

        penColor = New Pen(Color.Brown, pentip)
        br = New SolidBrush(Color.Brown)

        currentColor = 7
        eraserUsedLast = 0
    End Sub

    Private Sub purple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles purple.Click
        colorBarTimer.Enabled = False
        'choose purple as color
        deselectAllColors()
        purple.Image = New Bitmap(strAppDir & "/toolcolor_purple_on.jpg")

        penColor = New Pen(Color.Purple, pentip)
        br = New SolidBrush(Color.Purple)

        currentColor = 8
        eraserUsedLast = 0
    End Sub

    Private Sub pink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pink.Click
        colorBarTimer.Enabled = False
        'choose pink as color
        deselectAllColors()
        pink.Image = New Bitmap(strAppDir & "/toolcolor_pink_on.jpg")

        penColor = New Pen(Color.Pink, pentip)
        br = New SolidBrush(Color.Pink)

        currentColor = 9
        eraserUsedLast = 0
    End Sub

    Private Sub yellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yellow.Click
        colorBarTimer.Enabled = False
        'choose yellow as color
        deselectAllColors()
        yellow.Image = New Bitmap(strAppDir & "/toolcolor_yellow_on.jpg")

        penColor = New Pen(Color.Yellow, pentip)
        br = New SolidBrush(Color.Yellow)

        currentColor = 10
        eraserUsedLast = 0
    End Sub

    Private Sub grey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grey.Click
        colorBarTimer.Enabled = False
        'choose grey as color
        deselectAllColors()
        grey.Image = New Bitmap(strAppDir & "/toolcolor_grey_on.jpg")

        penColor = New Pen(Color.Gray, pentip)
        br = New SolidBrush(Color.Gray)

        currentColor = 11
        eraserUsedLast = 0
    End Sub

    ''' <summary>
    ''' Toggles the color bar's direction on each press. buttonStatus 0 sets ymov to -2 (up) and 1
    ''' sets ymov to 2 (down), so a second click reverses the bar even mid-slide. Any other
    ''' buttonStatus value leaves ymov unchanged.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' activeColorBarTimer is stopped first so it does not keep running while colorBarTimer
        ' moves the bar.
        If activeColorBarTimer.Enabled Then
            activeColorBarTimer.Enabled = False
        End If

        If buttonStatus = 0 Then
            ymov = -2
            buttonStatus = 1
        ElseIf buttonStatus = 1 Then
            ymov = 2
            buttonStatus = 0
        End If
        ' The timer is enabled only if it is stopped. A press during a slide changes just the
        ' direction, and the tick handler keeps running.
        If colorBarTimer.Enabled = False Then
            colorBarTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same tool pattern, selecting the filled circle; activeTool is the lowercase "filledcircle".
    ''' </summary>
    Private Sub filledCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filledCircle.Click
        'filled circle

        mouseOn = 1
        deselectAllTools()
        activeTool = "filledcircle"

        filledCircle.Image = New Bitmap(strAppDir & "/circle_filled_on.jpg")

    End Sub

    ''' <summary>
    ''' Opens the load-picture panel and refills its list of saved pictures.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'load picture menu
        panel_ymov = -2

        loadPicPanel.BringToFront()
        loadPicPanel.Visible = True
        ' The panel is started before LoadFileList, so the list is filled while the panel is
        ' already on screen.
        loadPicPanelTimer.Enabled = True


        LoadFileList()

    End Sub

    ''' <summary>
    ''' Fills ComboBoxBoards with each distinct pic_name from the pictures table. The form title is
    ''' changed while rows are read and set to a fixed title at the end.
    ''' </summary>
    Public Sub LoadFileList()


        Dim conn As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        conn.Open()

        ' Now create a SqlDataReader to execute custCommand.
        Dim custCommand As SqlCeCommand
        ' A forward-only reader over one open connection; both are closed after the loop.
        Dim custReader As SqlCeDataReader
        custCommand = New SqlCeCommand _
            ("SELECT DISTINCT pic_name FROM pictures", conn)
        custReader = custCommand.ExecuteReader()

        Dim strpic As String

        ' The list is cleared before reading, so reopening the panel does not duplicate names.
        ' When the table has no rows, the combo box is left empty.
        ComboBoxBoards.Items.Clear()

        While (custReader.Read() = True)
            ' The title alternates between two and three dots for each row read, as a progress
            ' sign.
            Me.Text = "Working.."

            ' The Object returned by the reader is converted to String on assignment, so a DBNull
            ' pic_name would throw an InvalidCastException here.
            strpic = custReader("pic_name")
            ComboBoxBoards.Items.Add(strpic)

            Me.Text = "Working..."
        End While

        Me.Text = "ValleMex"

        ' The reader is closed before the connection, matching the order used in the other
        ' database methods.
        custReader.Close()
        conn.Close()


    End Sub

End Class
