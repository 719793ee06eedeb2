' Rebuilds pictures on the drawing form from shape rows stored in a local SQL Server Compact
' database, and keeps the toolbar in step with the last row drawn. Each loader opens a connection
' and selects the rows for one picture name. It copies each row's coordinates, color code, pen
' width and shape code into form-level fields, has getColor turn the codes into a pen and brush,
' and draws onto the off-screen m_BufferGraphics surface, which DrawForm puts on screen.
' newPicName is the shared key: loadPic sets it from the combo box, while the other loaders, undo
' and the rename handler read it. After a full load, getLastTool, getLastColor and getLastRuler
' highlight the buttons that match the final row's values.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Drawing.Imaging


Partial Public Class home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the picture chosen in ComboBoxBoards, records its name in newPicName, draws every
    ''' stored shape, saves the result with saveBitmap and then resyncs the toolbar highlights.
    ''' </summary>
    Public Sub loadPic()
        ' starting from index 0, get each shape from the database, draw and update form

        m_BufferGraphics.Clear(Me.BackColor)
        formGraphics.Clear(Me.BackColor)

        ' ckForBackground runs only when backgroundVisible is exactly 1, and here it runs after
        ' the two surfaces are cleared; loadPic2 calls it before clearing.
        If backgroundVisible = 1 Then
            ckForBackground()
        End If


        newBgStatus = 0
        Me.Refresh()
        ' The title bar works as a progress indicator: one dot while opening, two while a row is
        ' being read, three after it is drawn, and the normal title returns after saveBitmap.
        Me.Text = "Working."
        Dim con As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        Dim cmd As SqlCeCommand
        con.Open()
        ' SaveSnapshot runs once, before any row is read or drawn.
        SaveSnapshot()
        Dim rdr As SqlCeDataReader
        Dim sql As String
        sql = "SELECT x1, y1, x2, y2, current_color, pen_tip, shape_type"
        sql = sql & " FROM shape"
        sql = sql & " WHERE pic_name = @pic_name"
        cmd = New SqlCeCommand(sql, con)
        ' The picture name travels as a parameter, so quotes or other characters in a name cannot
        ' alter the SQL text. newPicName takes the combo text even when no rows match.
        cmd.Parameters.AddWithValue("@pic_name", ComboBoxBoards.Text)
        rdr = cmd.ExecuteReader()
        newPicName = ComboBoxBoards.Text

        ' Each row overwrites the shared fields for coordinates, currentColor, pentip and
        ' activeToolNumber. After the loop they hold the last row's values, which the three
        ' getLast methods read. With no rows they keep whatever the previous drawing left.
        While rdr.Read()
            Me.Text = "Working.."
            ' CType to Integer throws InvalidCastException if a column holds DBNull, so every
            ' stored shape needs all seven columns filled.
            line1_x1 = CType(rdr("x1"), Integer)
            line1_y1 = CType(rdr("y1"), Integer)
            line1_x2 = CType(rdr("x2"), Integer)
            line1_y2 = CType(rdr("y2"), Integer)
            currentColor = CType(rdr("current_color"), Integer)
            pentip = CType(rdr("pen_tip"), Integer)
            activeToolNumber = CType(rdr("shape_type"), Integer)

            ' Codes 1 and 6 both draw a segment from (x1,y1) to (x2,y2). For codes 2 to 5, GDI+
            ' reads x2 and y2 as width and height, not as a second corner: x1=10, y1=20, x2=30,
            ' y2=40 covers (10,20) to (40,60). Any other code is read but not drawn.
            If activeToolNumber = 1 Then
                ' getColor must run before each draw, because penColor and br are rebuilt from
                ' this row's currentColor and pentip.
                getColor()
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 2 Then
                getColor()
                m_BufferGraphics.DrawRectangle(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 3 Then
                getColor()
                m_BufferGraphics.FillRectangle(br, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 4 Then
                getColor()
                m_BufferGraphics.DrawEllipse(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 5 Then
                getColor()
                m_BufferGraphics.FillEllipse(br, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 6 Then
                getColor()
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            End If
            Me.Text = "Working..."
            ' Dynamic render repaints the form after every row, so shapes appear one at a time at
            ' the cost of one DrawForm per row. Otherwise a single repaint after the loop shows
            ' the finished picture.
            If dynamicRenderRadioButton.Checked = True Then
                DrawForm(Me.CreateGraphics())
            End If
        End While
        If dynamicRenderRadioButton.Checked = False Then
            DrawForm(Me.CreateGraphics())
        End If

        ' saveBitmap runs only after every row is on the buffer, so it sees the complete picture.
        saveBitmap()
        Me.Text = "ValleMex"

        rdr.Close()
        con.Close()
        ' These read the fields left by the last row, so the highlighted tool, color and width are
        ' those of the most recently stored shape.
        getLastTool()
        getLastColor()
        getLastRuler()
    End Sub

    ''' <summary>
    ''' Redraws the picture already named in newPicName without reading the combo box or touching
    ''' the toolbar; undo calls it to repaint after a deletion.
    ''' </summary>
    Public Sub loadPic2()
        Me.Refresh()
        Me.Text = "Working."

        ' Here ckForBackground runs before the two surfaces are cleared below.
        If backgroundVisible = 1 Then
            ckForBackground()
        End If

        Dim con As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        Dim cmd As SqlCeCommand
        con.Open()
        SaveSnapshot()


        m_BufferGraphics.Clear(Me.BackColor)
        formGraphics.Clear(Me.BackColor)

        Dim rdr As SqlCeDataReader
        Dim sql As String
        sql = "SELECT x1, y1, x2, y2, current_color, pen_tip, shape_type"
        sql = sql & " FROM shape"
        sql = sql & " WHERE pic_name = @pic_name"
        cmd = New SqlCeCommand(sql, con)
        ' When no name has been set, an empty string is sent instead of Nothing, so the query
        ' matches rows whose name is empty.
        cmd.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        rdr = cmd.ExecuteReader()
        ' The per-row handling matches loadPic: fields overwritten, getColor called, shape drawn
        ' by code 1 to 6.
        While rdr.Read()
            Me.Text = "Working.."
            line1_x1 = CType(rdr("x1"), Integer)
            line1_y1 = CType(rdr("y1"), Integer)
            line1_x2 = CType(rdr("x2"), Integer)
            line1_y2 = CType(rdr("y2"), Integer)
            currentColor = CType(rdr("current_color"), Integer)
            pentip = CType(rdr("pen_tip"), Integer)
            activeToolNumber = CType(rdr("shape_type"), Integer)

            If activeToolNumber = 1 Then
                getColor()
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 2 Then
                getColor()
                m_BufferGraphics.DrawRectangle(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 3 Then
                getColor()
                m_BufferGraphics.FillRectangle(br, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 4 Then
                getColor()
                m_BufferGraphics.DrawEllipse(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 5 Then
                getColor()
                m_BufferGraphics.FillEllipse(br, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 6 Then
                getColor()
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            End If
            Me.Text = "Working..."

            If dynamicRenderRadioButton.Checked = True Then
                DrawForm(Me.CreateGraphics())
            End If

        End While
        ' With dynamic render off, the form is painted once here, after every row is on the
        ' buffer.
        If dynamicRenderRadioButton.Checked = False Then
            DrawForm(Me.CreateGraphics())
        End If

        saveBitmap()
        Me.Text = "ValleMex"
        rdr.Close()
        con.Close()
    End Sub


    ''' <summary>
    ''' Draws an imported image across the drawing area, shows it, then draws the stored shapes of
    ''' newPicName over it.
    ''' </summary>
    Public Sub loadPic_withBG()
        ' starting from index 0, get each shape from the database, draw and update form
        Me.Refresh()
        Me.Text = "Working."
        SaveSnapshot()
        m_BufferGraphics.Clear(Me.BackColor)
        formGraphics.Clear(Me.BackColor)
        ' With the file option checked, the path comes from the open dialog. Otherwise
        ' importFileName keeps the value set before this call. The Bitmap constructor throws if
        ' the path is missing or not a readable image.
        If file_RadioButton.Checked = True Then
            importFileName = OpenFileDialog1.FileName
        End If

        Dim myImage As Bitmap
        myImage = New Bitmap(importFileName)

        ' The target starts at (Panel1.Width, Panel1.Width), and its height also subtracts
        ' Panel1.Width. With Panel1.Width 40 and a 240 by 320 form, the image fills 200 by 280
        ' pixels starting at (40,40).
        Dim targetRectangle As New Rectangle(Panel1.Width, Panel1.Width, Me.Width - Panel1.Width, Me.Height - Panel1.Width)

        ' The source rectangle is the whole image, so the full picture is stretched to the target
        ' size, and its proportions change unless they already match.
        Dim original As New Rectangle(0, 0, myImage.Width, myImage.Height)
        m_BufferGraphics.DrawImage(myImage, targetRectangle, original, GraphicsUnit.Pixel)

        ' The buffer keeps the drawn pixels, so the bitmap and its file can be released right
        ' after DrawImage.
        myImage.Dispose()
        ' Painting now makes the background visible before any shape row is read.
        DrawForm(Me.CreateGraphics())
        Dim con2 As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        Dim cmd2 As SqlCeCommand
        con2.Open()
        Dim rdr2 As SqlCeDataReader
        Dim sql2 As String
        sql2 = "SELECT x1, y1, x2, y2, current_color, pen_tip, shape_type"
        sql2 = sql2 & " FROM shape"
        sql2 = sql2 & " WHERE pic_name = @pic_name"
        cmd2 = New SqlCeCommand(sql2, con2)
        cmd2.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        rdr2 = cmd2.ExecuteReader()
        ' Rows are handled as in loadPic, drawing over the background already on the buffer.
        While rdr2.Read()
            Me.Text = "Working.."
            line1_x1 = CType(rdr2("x1"), Integer)
            line1_y1 = CType(rdr2("y1"), Integer)
            line1_x2 = CType(rdr2("x2"), Integer)
            line1_y2 = CType(rdr2("y2"), Integer)
            currentColor = CType(rdr2("current_color"), Integer)
            pentip = CType(rdr2("pen_tip"), Integer)
            activeToolNumber = CType(rdr2("shape_type"), Integer)

            If activeToolNumber = 1 Then
                getColor()
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 2 Then
                getColor()
                m_BufferGraphics.DrawRectangle(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 3 Then
                getColor()
                m_BufferGraphics.FillRectangle(br, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 4 Then
                getColor()
                m_BufferGraphics.DrawEllipse(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 5 Then
                getColor()
                m_BufferGraphics.FillEllipse(br, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 6 Then
                getColor()
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            End If
            Me.Text = "Working..."

            If dynamicRenderRadioButton.Checked = True Then
                DrawForm(Me.CreateGraphics())
            End If

        End While

        If dynamicRenderRadioButton.Checked = False Then
            DrawForm(Me.CreateGraphics())
        End If
        saveBitmap()
        Me.Text = "ValleMex"
        rdr2.Close()
        con2.Close()
    End Sub
    ''' <summary>
    ''' Redraws the picture named in newPicName and then calls ZoomImage on the finished drawing,
    ''' before saving it and resyncing the toolbar.
    ''' </summary>
    Public Sub loadPicZoom()
        ' starting from index 0, get each shape from the database, draw and update form
        Me.Refresh()
        Me.Text = "Working."
        Dim con As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        Dim cmd As SqlCeCommand
        con.Open()
        SaveSnapshot()


        m_BufferGraphics.Clear(Me.BackColor)
        formGraphics.Clear(Me.BackColor)

        Dim rdr As SqlCeDataReader
        Dim sql As String
        sql = "SELECT x1, y1, x2, y2, current_color, pen_tip, shape_type"
        sql = sql & " FROM shape"
        sql = sql & " WHERE pic_name = @pic_name"
        cmd = New SqlCeCommand(sql, con)
        cmd.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        rdr = cmd.ExecuteReader()
        While rdr.Read()
            Me.Text = "Working.."
            line1_x1 = CType(rdr("x1"), Integer)
            line1_y1 = CType(rdr("y1"), Integer)
            line1_x2 = CType(rdr("x2"), Integer)
            line1_y2 = CType(rdr("y2"), Integer)
            currentColor = CType(rdr("current_color"), Integer)
            pentip = CType(rdr("pen_tip"), Integer)
            activeToolNumber = CType(rdr("shape_type"), Integer)

            If activeToolNumber = 1 Then
                getColor()
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 2 Then
                getColor()
                m_BufferGraphics.DrawRectangle(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 3 Then
                getColor()
                m_BufferGraphics.FillRectangle(br, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 4 Then
                getColor()
                m_BufferGraphics.DrawEllipse(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 5 Then
                getColor()
                m_BufferGraphics.FillEllipse(br, line1_x1, line1_y1, line1_x2, line1_y2)
            ElseIf activeToolNumber = 6 Then
                getColor()
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            End If
            Me.Text = "Working..."

            ' Nothing is painted per row here, whichever render mode is selected.
            If dynamicRenderRadioButton.Checked = True Then
            End If

        End While

        ' The condition holds in either state of the radio button, so DrawForm and then ZoomImage
        ' run once, after all rows are on the buffer.
        If dynamicRenderRadioButton.Checked = False Or dynamicRenderRadioButton.Checked = True Then

            DrawForm(Me.CreateGraphics())
            ZoomImage()
        End If
        saveBitmap()
        Me.Text = "ValleMex"
        rdr.Close()
        con.Close()
        ' The toolbar is synced from the last row's values, as in loadPic.
        getLastTool()
        getLastColor()
        getLastRuler()

    End Sub
    ''' <summary>
    ''' Marks the tool matching activeToolNumber. All tools are deselected first, so at most one
    ''' shows as active. Codes 1 and 6 draw the same way when loading, but they select different
    ''' tools here. A code outside 1 to 6 leaves every tool deselected and activeTool unchanged.
    ''' Each highlight image is loaded from strAppDir, and a missing file throws.
    ''' </summary>
    Public Sub getLastTool()
        deselectAllTools()
        If activeToolNumber = 1 Then
            activeTool = "straight_line"
            straight_line.Image = New Bitmap(strAppDir + "/straight_line_on.jpg")
        ElseIf activeToolNumber = 2 Then
            activeTool = "rectangle"
            rectangle.Image = New Bitmap(strAppDir + "/rectangle_on.jpg")
        ElseIf activeToolNumber = 3 Then
            activeTool = "filledrectangle"
            filledRect.Image = New Bitmap(strAppDir + "/rectangle_filled_on.jpg")
        ElseIf activeToolNumber = 4 Then
            activeTool = "circle"
            circle.Image = New Bitmap(strAppDir + "/circle_on.jpg")
        ElseIf activeToolNumber = 5 Then
            activeTool = "filledcircle"
            filledCircle.Image = New Bitmap(strAppDir + "/circle_filled_on.jpg")
        ElseIf activeToolNumber = 6 Then
            activeTool = "curved_line"
            curved_line.Image = New Bitmap(strAppDir + "/curved_line_on.jpg")
        End If
    End Sub

    ''' <summary>
    ''' Builds penColor and br from currentColor, giving both the same color, with pentip as the pen
    ''' width: currentColor 4 with pentip 10 gives a red pen 10 pixels wide. A code outside 1 to 16
    ''' leaves both as the previous call set them, so such a row is drawn in the previous row's
    ''' color.
    ''' </summary>
    Public Sub getColor()

        If currentColor = 1 Then
            penColor = New Pen(Color.Black, pentip)
            br = New SolidBrush(Color.Black)
        ElseIf currentColor = 2 Then
            penColor = New Pen(Color.Blue, pentip)
            br = New SolidBrush(Color.Blue)
        ElseIf currentColor = 3 Then
            penColor = New Pen(Color.LightGreen, pentip)
            br = New SolidBrush(Color.LightGreen)
        ElseIf currentColor = 4 Then
            penColor = New Pen(Color.Red, pentip)
            br = New SolidBrush(Color.Red)
        ElseIf currentColor = 5 Then
            penColor = New Pen(Color.White, pentip)
            br = New SolidBrush(Color.White)
        ElseIf currentColor = 6 Then
            penColor = New Pen(Color.Orange, pentip)
            br = New SolidBrush(Color.Orange)
        ElseIf currentColor = 7 Then
            penColor = New Pen(Color.Brown, pentip)
            br = New SolidBrush(Color.Brown)

        ElseIf currentColor = 8 Then
            penColor = New Pen(Color.Purple, pentip)
            br = New SolidBrush(Color.Purple)

        ElseIf currentColor = 9 Then
            penColor = New Pen(Color.Pink, pentip)
            br = New SolidBrush(Color.Pink)
        ElseIf currentColor = 10 Then
            penColor = New Pen(Color.Yellow, pentip)
            br = New SolidBrush(Color.Yellow)
        ElseIf currentColor = 11 Then
            penColor = New Pen(Color.Gray, pentip)
            br = New SolidBrush(Color.Gray)
        ElseIf currentColor = 12 Then
            penColor = New Pen(Color.Aqua, pentip)
            br = New SolidBrush(Color.Aqua)
        ElseIf currentColor = 13 Then
            penColor = New Pen(Color.Fuchsia, pentip)
            br = New SolidBrush(Color.Fuchsia)
        ElseIf currentColor = 14 Then
            penColor = New Pen(Color.Navy, pentip)
            br = New SolidBrush(Color.Navy)
        ElseIf currentColor = 15 Then
            penColor = New Pen(Color.Olive, pentip)
            br = New SolidBrush(Color.Olive)
        ElseIf currentColor = 16 Then
            penColor = New Pen(Color.Teal, pentip)
            br = New SolidBrush(Color.Teal)

        End If

    End Sub
    ''' <summary>
    ''' Highlights the swatch for currentColor and sets the color bar moving. Each color has a
    ''' target of startColorBarYpos times a fixed factor. If colorBar_ypos is above the target, ymov
    ''' becomes -2; if below, 2; either way activeColorBarTimer starts. When the two are exactly
    ''' equal, neither branch runs and the timer is not started here.
    ''' </summary>
    Public Sub getLastColor()

        deselectAllColors()

        If currentColor = 1 Then
            black.Image = New Bitmap(strAppDir + "/toolcolor_black_on.jpg")
            ' With startColorBarYpos 100 and colorBar_ypos 120, the target is 90, so ymov is -2;
            ' with colorBar_ypos 50 it would be 2.
            If colorBar_ypos > startColorBarYpos * 0.9 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * 0.9 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 2 Then

            blue.Image = New Bitmap(strAppDir + "/toolcolor_blue_on.jpg")

            If colorBar_ypos > startColorBarYpos * 0.9 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * 0.9 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 3 Then
            green.Image = New Bitmap(strAppDir + "/toolcolor_green_on.jpg")
            If colorBar_ypos > startColorBarYpos * 0.8 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * 0.8 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 4 Then
            red.Image = New Bitmap(strAppDir + "/toolcolor_red_on.jpg")
            If colorBar_ypos > startColorBarYpos * 0.17 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * 0.17 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 5 Then
            white.Image = New Bitmap(strAppDir + "/toolcolor_white_on.jpg")
            If colorBar_ypos > startColorBarYpos * 0.9 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * 0.9 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 6 Then
            tan.Image = New Bitmap(strAppDir + "/toolcolor_tan_on.jpg")
            If colorBar_ypos > startColorBarYpos * 0.34 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * 0.34 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 7 Then

            brown.Image = New Bitmap(strAppDir + "/toolcolor_brown_on.jpg")
            ' From code 7 on the factors are negative, so a positive startColorBarYpos gives a
            ' negative target; codes 14 and 15 share the factor -4.3.
            If colorBar_ypos > startColorBarYpos * -1.03 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -1.03 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If
        ElseIf currentColor = 8 Then

            purple.Image = New Bitmap(strAppDir + "/toolcolor_purple_on.jpg")
            If colorBar_ypos > startColorBarYpos * -1.6 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -1.6 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 9 Then

            pink.Image = New Bitmap(strAppDir + "/toolcolor_pink_on.jpg")
            If colorBar_ypos > startColorBarYpos * -1.72 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -1.72 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If
        ElseIf currentColor = 10 Then

            yellow.Image = New Bitmap(strAppDir + "/toolcolor_yellow_on.jpg")
            If colorBar_ypos > startColorBarYpos * -2.8 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -2.8 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 11 Then
            grey.Image = New Bitmap(strAppDir + "/toolcolor_grey_on.jpg")
            If colorBar_ypos > startColorBarYpos * -3.3 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -3.3 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 12 Then

            aqua.Image = New Bitmap(strAppDir + "/toolcolor_aqua_on.jpg")
            If colorBar_ypos > startColorBarYpos * -3.6 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -3.6 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 13 Then

            fuchsia.Image = New Bitmap(strAppDir + "/toolcolor_fuchsia_on.jpg")
            If colorBar_ypos > startColorBarYpos * -4.1 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -4.1 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If

        ElseIf currentColor = 14 Then
            navy.Image = New Bitmap(strAppDir + "/toolcolor_navy_on.jpg")
            If colorBar_ypos > startColorBarYpos * -4.3 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -4.3 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If
        ElseIf currentColor = 15 Then
            olive.Image = New Bitmap(strAppDir + "/toolcolor_olive_on.jpg")
            If colorBar_ypos > startColorBarYpos * -4.3 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -4.3 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If
        ElseIf currentColor = 16 Then
            teal.Image = New Bitmap(strAppDir + "/toolcolor_teal_on.jpg")
            If colorBar_ypos > startColorBarYpos * -4.35 Then
                activeColorBarTimer.Enabled = True
                ymov = -2
            ElseIf colorBar_ypos < startColorBarYpos * -4.35 Then
                activeColorBarTimer.Enabled = True
                ymov = 2

            End If
        End If
    End Sub

    ''' <summary>
    ''' Highlights the width button matching pentip. Only 1, 4, 10 and 6 have a button, and any
    ''' other width leaves every one deselected.
    ''' </summary>
    Public Sub getLastRuler()
        deselectAllRulers()
        If pentip = 1 Then
            ruler1.Image = New Bitmap(strAppDir + "/ruler_thickness1_on.jpg")
        ElseIf pentip = 4 Then
            ruler2.Image = New Bitmap(strAppDir + "/ruler_thickness2_on.jpg")
        ElseIf pentip = 10 Then
            ruler3.Image = New Bitmap(strAppDir + "/ruler_thickness3_on.jpg")
        ElseIf pentip = 6 Then
            eraser_mini.Image = New Bitmap(strAppDir + "/eraser_mini_on.jpg")
        End If

    End Sub

    ''' <summary>
    ''' A new selection does not read the database here. It sets panel_ymov to 2, moves
    ''' loadPicPanel_ypos 4 pixels, and starts loadPicPanelTimer.
    ''' </summary>
    Private Sub ComboBoxBoards_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxBoards.SelectedIndexChanged
        panel_ymov = 2
        loadPicPanel_ypos = loadPicPanel_ypos + 4
        loadPicPanelTimer.Enabled = True
    End Sub


    ''' <summary>
    ''' Shows the save panel, starts its slide with panel_xmov at -2, and puts the cursor in the
    ''' name box.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        panel_xmov = -2
        savePanel.Visible = True
        savePanelTimer.Enabled = True
        saveAsTextBox.Focus()

    End Sub

    ''' <summary>
    ''' Renames the current picture to the entered name in three tables, replaces its saved image
    ''' file, and refreshes the file list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only a completely empty name is rejected; a name of spaces passes.
        If (saveAsTextBox.Text = "") Then
            MsgBox("Please enter a name for this image.", , "ValleMex")
        Else
            ' Each update uses its own connection and there is no transaction. If a later step
            ' throws, the renames already done stay in place.
            Dim con As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
            Dim cmd As SqlCeCommand
            con.Open()
            Dim rdr As SqlCeDataReader
            Dim sql As String
            sql = "UPDATE shape"
            sql = sql & " SET pic_name  = @new_name"
            sql = sql & " WHERE pic_name = @old_name"
            cmd = New SqlCeCommand(sql, con)
            cmd.Parameters.AddWithValue("@new_name", saveAsTextBox.Text)
            cmd.Parameters.AddWithValue("@old_name", If(newPicName, ""))
            rdr = cmd.ExecuteReader()
            rdr.Close()
            con.Close()
            con = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
            con.Open()
            sql = "UPDATE pictures"
            sql = sql & " SET pic_name  = @new_name"
            sql = sql & " WHERE pic_name = @old_name"
            cmd = New SqlCeCommand(sql, con)
            cmd.Parameters.AddWithValue("@new_name", saveAsTextBox.Text)
            cmd.Parameters.AddWithValue("@old_name", If(newPicName, ""))
            rdr = cmd.ExecuteReader()
            rdr.Close()
            con.Close()
            ' bg_pics lives in a second database file, so it needs a separate connection.
            con = New SqlCeConnection("Data Source=\My Documents\p_sketch2_dbase.sdf")
            con.Open()
            sql = "UPDATE bg_pics"
            sql = sql & " SET pic_name  = @new_name"
            sql = sql & " WHERE pic_name = @old_name"
            cmd = New SqlCeCommand(sql, con)
            cmd.Parameters.AddWithValue("@new_name", saveAsTextBox.Text)
            cmd.Parameters.AddWithValue("@old_name", If(newPicName, ""))
            rdr = cmd.ExecuteReader()
            rdr.Close()
            con.Close()
            Dim strPicname As String
            ' TrimEnd drops trailing spaces before the file name is built. Unlike the queries
            ' above, this line needs newPicName to be set, since it calls a method on it.
            strPicname = newPicName.TrimEnd()
            ' The old image must be deleted while newPicName still holds the old name. File.Delete
            ' does nothing when the file is absent.
            File.Delete(strAppDir + "/Images/" + strPicname + ".gif")
            newPicName = saveAsTextBox.Text
            ' saveBitmap runs after newPicName takes the new name.
            saveBitmap()
            LoadFileList()
            MsgBox("Your picture has been saved in \Program Files\ValleMex\Images.", , "ValleMex")
            ' Slides the panel back with the same settings Button2 uses.
            panel_xmov = 2
            savePanel_xpos = savePanel_xpos + 4
            savePanelTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Starts a new picture by getting a picture number and a default name, hiding the load panel,
    ''' and clearing both surfaces. No stored rows are removed here.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        getPicNumber()
        createDefaultName()
        If loadPicPanel.Visible = True Then
            loadPicPanel.Visible = False
        End If

        m_BufferGraphics.Clear(Me.BackColor)
        formGraphics.Clear(Me.BackColor)
    End Sub


    ''' <summary>
    ''' Closes the save panel without renaming anything: panel_xmov 2 reverses the slide and the
    ''' position moves 4 pixels.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        panel_xmov = 2
        savePanel_xpos = savePanel_xpos + 4
        savePanelTimer.Enabled = True
    End Sub

    Public Sub undo()

        Dim con As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        Dim cmd As SqlCeCommand
        con.Open()

        ' fetch the last drawn line by searching for the highest id#
        Dim rdr3 As SqlCeDataReader
        Dim sql3 As String
        ' Every line_id of the picture is read, in ascending order, so the work grows with the
        ' number of shapes stored.
        sql3 = "SELECT line_id FROM shape WHERE pic_name = @pic_name ORDER BY line_id"
        cmd = New SqlCeCommand(sql3, con)
        cmd.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        rdr3 = cmd.ExecuteReader()

        ' shapeLineId ends up holding the line_id of the last row the reader returns, the highest.
        While rdr3.Read()
            'Set the value of shapeLineId to latest line_id that's stored in the db for
            'the active picture.
            shapeLineId = CType(rdr3("line_id"), Integer)
        End While
        ' If the picture has no rows, shapeLineId keeps the value it held before, and the delete
        ' below uses that id within this picture.
        rdr3.Close()

        ' delete the last-drawn shape (x1, y1, x2, y2) from the database table
        sql3 = "DELETE FROM shape WHERE line_id = @line_id "
        sql3 = sql3 & "AND pic_name = @pic_name "
        ' Both the id and the picture name must match, so a row with the same line_id under
        ' another picture is never removed.
        cmd = New SqlCeCommand(sql3, con)
        cmd.Parameters.AddWithValue("@line_id", shapeLineId)
        cmd.Parameters.AddWithValue("@pic_name", If(newPicName, ""))
        rdr3 = cmd.ExecuteReader()

        ' update database (delete) AND re-paint the form

        If importFileName Is Nothing Then
            loadPic2()
        ElseIf backgroundVisible = 1 Then
            loadPic_withBG()
        ElseIf backgroundVisible = 0 Then
            loadPic2()
        End If


        ' The reader and connection used for the delete are closed only after the repaint
        ' finishes.
        rdr3.Close()
        con.Close()

    End Sub


End Class
