' Sets up the main drawing form and handles mouse drawing. On load it sets the default pen and
' tool and records where the sliding panels start. It also makes sure the SQL Server Compact
' databases, their tables and the Images folder exist, then registers a new picture name.
' MouseDown, MouseMove and MouseUp share the line1_* coordinates and the m_Drawing flag. MouseDown
' records the start point, and MouseMove draws previews on screen over a repaint of the buffered
' bitmap (or, for freehand and tracking, draws straight into the buffer). MouseUp commits the
' shape to m_BufferGraphics and stores it through writeInfo, first mapping screen points back to
' picture coordinates whenever zoomStatus is 1. Each database method opens and closes its own
' connection to a fixed file path.
Imports System.IO
Imports System.Data
Imports System.Math
Imports System.Drawing.Printing
Imports System.Windows.Forms

Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Threading


Partial Public Class home
    Inherits System.Windows.Forms.Form

    '******************************************************************************************
    '
    '                  page load begin
    '
    '*****************************************************************************************
    Private Sub home_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set up local variables to keep track of menu panel locations
        'i use them when the menus expand or get hidden from view

        hideOpenForms()
        ' The buffer starts white, so the first DrawForm repaint shows a blank page; penColor
        ' takes its width from pentip.
        m_BufferGraphics.Clear(Color.White)
        penColor = New Pen(Color.Black, pentip)
        ' straight_line is the default tool; the mouse handlers compare this string literally, and
        ' writeInfo maps it to shape_type 1.
        activeTool = "straight_line"
        straight_line.Image = New Bitmap(strAppDir & "/straight_line_on.jpg")

        ' These copies are taken before any panel has moved, so the *_start_* fields hold the
        ' positions the form loaded with.
        startColorBarYpos = colorBar_ypos
        helpShapePanel_start_ypos = helpShapePanel_ypos
        helpPencilPanel_start_ypos = helpPencilPanel_ypos
        helpUndoPanel_start_ypos = helpUndoPanel_ypos
        helpColorPanel_start_ypos = helpColorPanel_ypos
        helpFaqsPanel_start_ypos = helpFaqsPanel_ypos

        helpAboutPanel_start_ypos = helpAboutPanel_ypos
        helpRenderPanel_start_ypos = helpRenderPanel_ypos
        helpSaveAsPanel_start_ypos = helpSaveAsPanel_ypos
        undoPanel_start_ypos = undoPanel_ypos
        erasepicpanel_start_ypos = erasePicPanel_ypos
        loadPicPanel_start_ypos = loadPicPanel_ypos
        savePanel_start_xpos = savePanel_xpos
        normalViewPanel_start_xpos = normalViewPanel_xpos
        ImportPanel_start_xpos = ImportPanel_xpos
        'if no dbase, create one. if dbase file exist open is
        CreateMainDatabase()
        ' The second database file is checked and created on its own; its bg_pics table plays no
        ' part in the rest of this load.
        createSecondDbase()

        ' File.Exists returns False for a directory, so CreateDirectory runs on every load; it
        ' leaves an existing folder as it is.
        If Not File.Exists(strAppDir & "/Images") Then
            Directory.CreateDirectory(strAppDir & "/Images")
        End If

        ' Order matters: CreateMainDatabase must have made the pictures table, then getPicNumber
        ' builds newPicName from the existing rows before createDefaultName inserts that name as a
        ' new row.
        getPicNumber()
        createDefaultName()
        ' offset is one seventh of Panel1's width, rounded by CInt; for example, a width of 240
        ' gives 34.29, which becomes 34. The zoom mappings subtract it from every converted
        ' coordinate.
        offset = CInt(Panel1.Width / 7)


        ' Only a form exactly 640 pixels tall sets colorBarTimer to fire every 12 ms; other
        ' heights keep the interval set elsewhere.
        If Me.Height = 640 Then
            colorBarTimer.Interval = 12
        End If


        ' MsgBox is modal, so TrialTimer is enabled only after the message is dismissed.
        MsgBox("All features are available in this FREE trial version.  However, it will time out after a few minutes.  The full version can be purchased at selrelin.com or handango.com", MsgBoxStyle.OkOnly, "ValleMex")
        TrialTimer.Enabled = True
    End Sub

    '******************************************************************************************
    '
    '                  page load end
    '
    '*****************************************************************************************

    '******************************************************************************************
    '
    '                  subroutine used to hide other opened child forms
    '
    '*****************************************************************************************
    Sub hideOpenForms()

        ' Each viewer form is hidden only when its reference is set; the empty Then branch skips
        ' forms that were never created.
        If formTracker.frmimageViewer Is Nothing Then
        Else
            formTracker.frmimageViewer.Hide()
        End If

        If formTracker.frmimageViewer2 Is Nothing Then
        Else
            formTracker.frmimageViewer2.Hide()
        End If

        If formTracker.frmimageViewer3A Is Nothing Then
        Else
            formTracker.frmimageViewer3A.Hide()
        End If

    End Sub
    '******************************************************************************************
    '
    '                  subroutine gets the highest picture number from the main dbase.. pictures table 
    '
    '*****************************************************************************************
    Sub getPicNumber()
        Dim DbConnection As SqlCeConnection
        ' Every method here uses this same fixed file path, so all of them read and write the same
        ' pictures, shape and imageviewer tables.
        DbConnection = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")

        'open the database
        DbConnection.Open()
        Dim drow As SqlCeDataReader



        'define and execute the select command.
        Dim selectString As String = "SELECT pic_id FROM pictures"
        ' The query has no ORDER BY or MAX, so the loop keeps the pic_id of whichever row the
        ' reader returns last; on an empty table newPicNumber keeps its earlier value.
        Dim command As SqlCeCommand = New SqlCeCommand(selectString, DbConnection)
        drow = command.ExecuteReader
        While drow.Read
            newPicNumber = drow("pic_id")
        End While
        'close binding for dbase access
        drow.Close()


        'close the database
        DbConnection.Close()
        ' The number is appended as text: if the last id read is 7, newPicName is picName followed
        ' by 7.
        newPicName = picName & newPicNumber
    End Sub

    '******************************************************************************************
    '
    '                  subroutine 
    '
    '*****************************************************************************************
    Sub createDefaultName()
        Dim DbConnection As SqlCeConnection
        DbConnection = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")

        'open the database
        DbConnection.Open()
        Dim drow As SqlCeDataReader

        'define and execute the insert command.
        Dim insertString As String = "INSERT INTO pictures (pic_name) VALUES "
        insertString &= "(@pic_name"
        insertString = insertString & " ) "


        Dim command As SqlCeCommand = New SqlCeCommand(insertString, DbConnection)
        command.Parameters.AddWithValue("@pic_name", newPicName)
        ' The insert runs through ExecuteReader; the reader returns no rows and is closed before
        ' the connection.
        drow = command.ExecuteReader
        'close binding for dbase access
        drow.Close()

        'close the database
        DbConnection.Close()

    End Sub

    '******************************************************************************************
    '
    '                  subroutine creates first dbase if not already in file
    '
    '*****************************************************************************************
    Private Sub CreateMainDatabase()
        'If db file doesn't exist, create it
        If Not File.Exists("\My Documents\p_sketch_dbase.sdf") Then
            ' The connection class to use and specify the data source
            Dim DbConnection As SqlCeConnection
            Dim Engine As SqlCeEngine
            ' Everything in this block runs only when the .sdf file is missing, so an existing
            ' database keeps its tables and rows untouched.
            Engine = New SqlCeEngine("data source=\My Documents\p_sketch_dbase.sdf")
            'execute the class method CreateDatabase
            Engine.CreateDatabase()
            DbConnection = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
            'open the database
            DbConnection.Open()
            'create the table definition
            Dim strSQL As String
            ' shape holds one row per stored shape. x1,y1 is the start point. x2,y2 is the end
            ' point of a straight line, or the width and height of a rectangle or ellipse.
            ' shape_type is the tool number 1 to 6 from writeInfo.
            strSQL = "CREATE TABLE shape (line_id int IDENTITY(1,1) Primary Key NOT NULL," & _
            "pic_name nchar(30)," & _
            "x1 int," & _
            "y1 int," & _
            "x2 int," & _
            "y2 int," & _
            "current_color int," & _
            "pen_tip int, " & _
            "shape_type int)"
            'define the command object
            Dim DbCommand As SqlCeCommand
            DbCommand = New SqlCeCommand(strSQL, DbConnection)
            'set the type of query string being executed as a string of SQl command(s)
            DbCommand.CommandType = CommandType.Text
            'execute the ExecuteNonQuery command
            DbCommand.ExecuteNonQuery()

            'close the database connection
            DbConnection.Close()
            ' The main connection is already closed here; each table helper opens its own
            ' connection to the new file, which must exist before they run.
            createPicturesTable()
            createImageViewerTable()

        End If
    End Sub

    '******************************************************************************************
    '
    '                  subroutine creates second dbase if not already in file
    '
    '*****************************************************************************************
    Sub createSecondDbase()
        'If db file doesn't exist, create it
        If Not File.Exists("\My Documents\p_sketch2_dbase.sdf") Then
            ' The connection class to use and specify the data source
            Dim DbConnection As SqlCeConnection
            Dim Engine As SqlCeEngine
            ' This follows the same pattern as CreateMainDatabase for a separate file; nothing is
            ' created when that file already exists.
            Engine = New SqlCeEngine("data source=\My Documents\p_sketch2_dbase.sdf")
            'execute the class method CreateDatabase
            Engine.CreateDatabase()
            DbConnection = New SqlCeConnection("Data Source=\My Documents\p_sketch2_dbase.sdf")
            'open the database
            DbConnection.Open()
            'create the table definition
            Dim strSQL As String
            ' bg_pics pairs a background picture name and a status with a drawing's pic_name, in
            ' fixed-width nchar columns of 60 and 30 characters.
            strSQL = "CREATE TABLE bg_pics (line_id int IDENTITY(1,1) Primary Key NOT NULL," & _
            "bg_pic_name nchar(60)," & "bg_pic_status int, " & "pic_name nchar(30), " & "extra_field1 int, extra_field2 int,extra_field3 nchar(60),extra_field4 nchar(60))"

            'define the command object
            Dim DbCommand As SqlCeCommand
            DbCommand = New SqlCeCommand(strSQL, DbConnection)
            'set the type of query string being executed as a string of SQl command(s)
            DbCommand.CommandType = CommandType.Text
            'execute the ExecuteNonQuery command
            DbCommand.ExecuteNonQuery()

            'close the database connection
            DbConnection.Close()


        End If
    End Sub

    '******************************************************************************************
    '
    '                  subroutine creates the pictures table in the main dbase
    '
    '*****************************************************************************************
    Public Sub createPicturesTable()
        Dim DbConnection As SqlCeConnection
        DbConnection = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")

        'open the database
        DbConnection.Open()

        Dim strSQL As String
        ' CREATE TABLE fails when the table already exists, so this must run only once per
        ' database file, as CreateMainDatabase does. nchar(30) pads shorter names with spaces.
        strSQL = "CREATE TABLE pictures (pic_id int IDENTITY(1,1) Primary Key NOT NULL," & _
        "pic_name nchar(30)," & _
        "pic_num int)"
        'define the command object
        Dim DbCommand As SqlCeCommand
        DbCommand = New SqlCeCommand(strSQL, DbConnection)
        'set the type of query string being executed as a string of SQl command(s)
        DbCommand.CommandType = CommandType.Text
        'execute the ExecuteNonQuery command
        DbCommand.ExecuteNonQuery()

        'close the database connection
        DbConnection.Close()
    End Sub

    '******************************************************************************************
    '
    '                  subroutine creates image viewer table
    '
    '*****************************************************************************************
    Public Sub createImageViewerTable()
        Dim DbConnection As SqlCeConnection
        DbConnection = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")

        'open the database
        DbConnection.Open()

        Dim strSQL As String
        ' file_loc allows 80 characters and comments 60; as with createPicturesTable, a second run
        ' against the same file raises an exception.
        strSQL = "CREATE TABLE imageviewer (pic_id int IDENTITY(1,1) Primary Key NOT NULL," & _
        "file_loc nchar(80)," & _
        "file_num int, comments nchar(60))"

        'define the command object
        Dim DbCommand As SqlCeCommand
        DbCommand = New SqlCeCommand(strSQL, DbConnection)
        'set the type of query string being executed as a string of SQl command(s)
        DbCommand.CommandType = CommandType.Text
        'execute the ExecuteNonQuery command
        DbCommand.ExecuteNonQuery()

        'close the database connection
        DbConnection.Close()
    End Sub


    '******************************************************************************************
    '
    '                  start drawing with the mouse down action
    '
    '******************************************************************************************
    Private Sub ValleMex_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        'to keep from drawing before pic is loaded or created

        If mouseOn = 1 Then
            ' m_Drawing marks a drag in progress; every tool except curved_line exits its
            ' MouseMove preview and MouseUp commit unless it is set. Both end points start at the
            ' press position, so a release without movement gives a zero-size shape.
            m_Drawing = True
            SaveSnapshot()
            line1_x1 = e.X
            line1_y1 = e.Y
            line1_x2 = e.X
            line1_y2 = e.Y

        Else
            ' With drawing off, only the start point is recorded; the mouseOn = 0 branch of
            ' MouseMove draws its tracking segment from here.
            line1_x1 = e.X
            line1_y1 = e.Y
        End If

    End Sub

    '******************************************************************************************
    '
    '                  subroutine saves current screen in case of an undo action
    '
    '*****************************************************************************************

    Private Sub SaveSnapshot()
        Dim bmp As Bitmap
        ' Create bitmap the size of the current form
        Dim bmp_tmp As New Bitmap(Width, Height, Imaging.PixelFormat.Format24bppRgb)
        Dim g As Graphics = Graphics.FromImage(bmp_tmp)
        bmp = New Bitmap(Me.Size.Width, Me.Size.Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        g = Graphics.FromImage(bmp)

        'Copy bitmap to saved and dispose resources
        If Not bmp_tmp Is Nothing Then
            g.DrawImage(bmp_tmp, 0, 0)
        End If

        bmp_tmp = bmp
        g.Dispose()
        bmp_tmp.Dispose()
        bmp.Dispose()


        g = Nothing : bmp_tmp = Nothing : bmp = Nothing
    End Sub


    '******************************************************************************************
    '
    '   used to send bitmap to screen. to redraw picture on screen
    '
    '
    '*****************************************************************************************
    Private Sub DrawForm(ByVal gr As Graphics)
        ' Repaints the whole buffered picture at the origin, which wipes out any preview drawn
        ' directly on screen since the last repaint; nothing is drawn when no buffer exists.
        If Not m_BufferBitmap Is Nothing Then
            gr.DrawImage(m_BufferBitmap, 0, 0)


        End If
        ' The Graphics passed in is disposed here, so callers hand over a fresh Me.CreateGraphics
        ' and must not use it afterward.
        gr.Dispose()
        gr = Nothing
    End Sub

    '******************************************************************************************
    '                  NEW SIMPLIFIED LINE MOVE 
    '*****************************************************************************************
    Private Sub Art_of_Noise_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If mouseOn = 1 Then


            ' Rubber-band preview: the buffer is repainted first to erase the previous preview,
            ' then the current line is drawn on screen only. The buffer receives the line on
            ' MouseUp.
            If activeTool = "straight_line" Then
                If Not m_Drawing Then Exit Sub
                line1_x2 = e.X
                line1_y2 = e.Y
                DrawForm(Me.CreateGraphics)
                Me.CreateGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
                Me.CreateGraphics.Dispose()
            End If
            ' Freehand has no m_Drawing check, so while mouseOn is 1, every move draws a segment
            ' from the last point to the current one. Each segment goes both on screen and into
            ' the buffer, so no repaint is needed.
            If activeTool = "curved_line" Then

                line1_x2 = e.X
                line1_y2 = e.Y

                Me.CreateGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
                Me.CreateGraphics.Dispose()

                mouseXpos = line1_x2
                mouseYpos = line1_y2
                ' When zoomed, both ends are mapped from screen to picture coordinates: divide by
                ' the zoom factor, add the selected area's origin, then subtract offset. For
                ' example, with zoomXFactor 4, realXposOfSelectedArea 50 and offset 34, screen x
                ' 100 becomes 25 + 50 - 34 = 41.
                If zoomStatus = 1 Then
                    line1_x1 = (line1_x1 / zoomXFactor) + realXposOfSelectedArea - offset
                    line1_y1 = (line1_y1 / zoomYFactor) + realYposOfSelectedArea - offset

                    line1_x2 = (line1_x2 / zoomXFactor) + realXposOfSelectedArea - offset
                    line1_y2 = (line1_y2 / zoomYFactor) + realYposOfSelectedArea - offset
                    mouseXpos = line1_x2
                    mouseYpos = line1_y2
                    writeInfo2()
                Else
                    writeInfo2()
                End If

                ' The next segment starts from the current point in screen coordinates. This reset
                ' is needed because the zoom branch overwrote line1_x1 and line1_y1 with picture
                ' coordinates.
                line1_x1 = e.X
                line1_y1 = e.Y
            End If
            ' Rectangle and ellipse previews span from the press point to the cursor; the buffer
            ' repaint first leaves only the latest outline on screen.
            If activeTool = "rectangle" Then
                If Not m_Drawing Then Exit Sub
                DrawForm(Me.CreateGraphics)
                Me.CreateGraphics.DrawRectangle(penColor, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)
                Me.CreateGraphics.Dispose()

            End If
            ' This runs only while a zoom area is being selected, and the outline is drawn with
            ' penColorZoom.
            If activeTool = "zoomRectangle" Then
                If selectingZoomArea = 1 Then
                    If Not m_Drawing Then Exit Sub
                    DrawForm(Me.CreateGraphics)
                    rectWidth = e.X - line1_x1
                    rectHeight = e.Y - line1_y1


                    ' The outline shows only while the drag stays within 15% of the form width and
                    ' 20% of its height in either direction. For a 240 by 320 form, that is 36
                    ' pixels across and 64 down. Beyond that the repaint still runs, so no outline
                    ' appears.
                    If rectWidth <= Me.Width * 0.15 And rectWidth >= (Me.Width * -1) * 0.15 Then
                        If rectHeight <= Me.Height * 0.2 And rectHeight >= (Me.Height * -1) * 0.2 Then
                            Me.CreateGraphics.DrawRectangle(penColorZoom, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)
                        End If

                    End If

                    Me.CreateGraphics.Dispose()
                    ' oldXpos and oldYpos keep the selection's start point.
                    oldXpos = line1_x1
                    oldYpos = line1_y1
                End If
            End If
            ' Filled shapes are drawn with the brush br rather than penColor.
            If activeTool = "filledrectangle" Then
                If Not m_Drawing Then Exit Sub
                DrawForm(Me.CreateGraphics)
                Me.CreateGraphics.FillRectangle(br, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)
                Me.CreateGraphics.Dispose()
            End If


            If activeTool = "circle" Then
                If Not m_Drawing Then Exit Sub
                DrawForm(Me.CreateGraphics)
                Me.CreateGraphics.DrawEllipse(penColor, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)
                Me.CreateGraphics.Dispose()
            End If

            If activeTool = "filledcircle" Then
                If Not m_Drawing Then Exit Sub
                DrawForm(Me.CreateGraphics)
                Me.CreateGraphics.FillEllipse(br, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)
                Me.CreateGraphics.Dispose()
            End If

            'end of mouse move function

        ElseIf mouseOn = 0 Then
            'move mouse without drawing
            line1_x2 = e.X
            line1_y2 = e.Y
            ' penColor is replaced by penColor5 and keeps that value after this branch, so later
            ' drawing uses penColor5 until something assigns penColor again.
            penColor = penColor5
            ' The tracking segment runs from the last point to the current one, on screen and also
            ' into the buffer when the buffer exists.
            Me.CreateGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
            If m_BufferGraphics Is Nothing Then
            Else
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)

            End If

            mouseXpos = line1_x2
            mouseYpos = line1_y2
            writeInfo2()

            ' Each move starts the next segment where this one ended.
            line1_x1 = e.X
            line1_y1 = e.Y

        End If

    End Sub

    '******************************************************************************************
    '
    '                      new simplified release
    '
    '******************************************************************************************
    Private Sub Art_of_Noise_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If mouseOn = 1 Then
            ' The final line goes into the buffer first; the repaint then copies it to the screen,
            ' replacing the last preview.
            If activeTool = "straight_line" Then
                If Not m_Drawing Then Exit Sub
                m_Drawing = False
                line1_x2 = e.X
                line1_y2 = e.Y
                m_BufferGraphics.DrawLine(penColor, line1_x1, line1_y1, line1_x2, line1_y2)
                DrawForm(Me.CreateGraphics)
                ' For a line, mouseXpos and mouseYpos are the end point, which writeInfo stores as
                ' x2 and y2.
                mouseXpos = e.X
                mouseYpos = e.Y
                If zoomStatus = 1 Then
                    line1_x1 = (line1_x1 / zoomXFactor) + realXposOfSelectedArea - offset
                    line1_y1 = (line1_y1 / zoomYFactor) + realYposOfSelectedArea - offset

                    mouseXpos = (e.X / zoomXFactor) + realXposOfSelectedArea - offset
                    mouseYpos = (e.Y / zoomYFactor) + realYposOfSelectedArea - offset
                    writeInfo()
                Else
                    writeInfo()
                End If

            ElseIf activeTool = "rectangle" Or activeTool = "zoomRectangle" Then
                ' selectingZoomArea, not the tool name, decides whether this finishes a zoom
                ' selection or commits a rectangle.
                If selectingZoomArea = 1 Then

                    If Not m_Drawing Then Exit Sub
                    m_Drawing = False
                    ' A click without a drag selects no area, and the selection goes on.
                    If e.X = line1_x1 Or e.Y = line1_y1 Then Exit Sub

                    mouseXpos = e.X - line1_x1
                    mouseYpos = e.Y - line1_y1

                    heightOfSelectedArea = e.Y - line1_y1
                    widthOfSelectedArea = e.X - line1_x1

                    ' Each factor is the form size divided by the selected size; for example, a
                    ' 60-pixel-wide selection on a 240-pixel form gives zoomXFactor 4. The
                    ' click-without-drag check above keeps both divisors nonzero.
                    zoomXFactor = Me.Width / widthOfSelectedArea
                    zoomYFactor = Me.Height / heightOfSelectedArea
                    ' The selection's screen origin is kept, and every zoom conversion adds it
                    ' back after dividing by the factor.
                    realXposOfSelectedArea = line1_x1
                    realYposOfSelectedArea = line1_y1
                    oldHeight = e.Y - line1_y1
                    oldWidth = e.X - line1_x1

                Else
                    If Not m_Drawing Then Exit Sub
                    m_Drawing = False
                    m_BufferGraphics.DrawRectangle(penColor, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)

                    DrawForm(Me.CreateGraphics)
                    ' For rectangles and ellipses, mouseXpos and mouseYpos carry the width and
                    ' height, which writeInfo stores in the x2 and y2 columns.
                    mouseXpos = e.X - line1_x1
                    mouseYpos = e.Y - line1_y1

                    If zoomStatus = 1 Then
                        ' Example with zoomXFactor 4, realXposOfSelectedArea 50 and offset 34: a
                        ' start at screen x 100 becomes 41 and an end at 180 becomes 61. The
                        ' stored width is therefore 20, which is the screen width of 80 divided by
                        ' 4.
                        line1_x1 = (line1_x1 / zoomXFactor) + realXposOfSelectedArea - offset
                        line1_y1 = (line1_y1 / zoomYFactor) + realYposOfSelectedArea - offset

                        ' line1_x1 has already been converted at this point, so the end point is
                        ' converted the same way and the size measured from the converted start.
                        mouseXpos = (e.X / zoomXFactor) + realXposOfSelectedArea - offset - line1_x1
                        mouseYpos = (e.Y / zoomYFactor) + realYposOfSelectedArea - offset - line1_y1

                        writeInfo()


                    Else
                        writeInfo()
                    End If
                End If
                ' Finishing a selection turns selection mode off and restores the magnifier image.
                ' ZoomImage then gets the measured size through zoomWidth, zoomHeight and the
                ' selected-area fields.
                If selectingZoomArea = 1 Then
                    selectingZoomArea = 0
                    zoomGlass.Image = New Bitmap(strAppDir & "/magGlass.jpg")
                    zoomHeight = mouseYpos
                    zoomWidth = mouseXpos


                    widthOfSelectedArea = e.X - line1_x1
                    heightOfSelectedArea = e.Y - line1_y1

                    ZoomImage()
                End If

            ElseIf activeTool = "filledrectangle" Then
                If Not m_Drawing Then Exit Sub
                m_Drawing = False
                m_BufferGraphics.FillRectangle(br, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)

                DrawForm(Me.CreateGraphics)
                mouseXpos = e.X - line1_x1
                mouseYpos = e.Y - line1_y1
                If zoomStatus = 1 Then
                    ' Same zoom mapping as the rectangle branch: the start point is converted
                    ' first, and the size is measured from the converted start.
                    line1_x1 = (line1_x1 / zoomXFactor) + realXposOfSelectedArea - offset
                    line1_y1 = (line1_y1 / zoomYFactor) + realYposOfSelectedArea - offset

                    mouseXpos = (e.X / zoomXFactor) + realXposOfSelectedArea - offset - line1_x1
                    mouseYpos = (e.Y / zoomYFactor) + realYposOfSelectedArea - offset - line1_y1

                    writeInfo()


                Else
                    writeInfo()
                End If
            ElseIf activeTool = "circle" Then
                If Not m_Drawing Then Exit Sub
                m_Drawing = False
                ' Ellipses are given by their bounding box, from the press point to the release
                ' point.
                m_BufferGraphics.DrawEllipse(penColor, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)
                DrawForm(Me.CreateGraphics)
                mouseXpos = e.X - line1_x1
                mouseYpos = e.Y - line1_y1
                If zoomStatus = 1 Then
                    line1_x1 = (line1_x1 / zoomXFactor) + realXposOfSelectedArea - offset
                    line1_y1 = (line1_y1 / zoomYFactor) + realYposOfSelectedArea - offset

                    mouseXpos = (e.X / zoomXFactor) + realXposOfSelectedArea - offset - line1_x1
                    mouseYpos = (e.Y / zoomYFactor) + realYposOfSelectedArea - offset - line1_y1

                    writeInfo()
                Else
                    writeInfo()
                End If

            ElseIf activeTool = "filledcircle" Then
                If Not m_Drawing Then Exit Sub
                m_Drawing = False

                m_BufferGraphics.FillEllipse(br, line1_x1, line1_y1, e.X - line1_x1, e.Y - line1_y1)
                DrawForm(Me.CreateGraphics)
                mouseXpos = e.X - line1_x1
                mouseYpos = e.Y - line1_y1
                If zoomStatus = 1 Then
                    line1_x1 = (line1_x1 / zoomXFactor) + realXposOfSelectedArea - offset
                    line1_y1 = (line1_y1 / zoomYFactor) + realYposOfSelectedArea - offset

                    mouseXpos = (e.X / zoomXFactor) + realXposOfSelectedArea - offset - line1_x1
                    mouseYpos = (e.Y / zoomYFactor) + realYposOfSelectedArea - offset - line1_y1

                    writeInfo()
                Else
                    writeInfo()

                End If

            End If
            ' The release point becomes the last end point for every tool; branches that exit
            ' early do not reach this.
            line1_x2 = e.X
            line1_y2 = e.Y
        End If
    End Sub

    '******************************************************************************************
    '
    '               write line on the fly to default dbase
    '
    '*****************************************************************************************
    Public Sub writeInfo()
        ' Maps the tool string to shape_type codes 1 to 6; any other tool, such as zoomRectangle,
        ' leaves activeToolNumber at its previous value.
        If activeTool = "straight_line" Then
            activeToolNumber = 1
        ElseIf activeTool = "rectangle" Then
            activeToolNumber = 2
        ElseIf activeTool = "filledrectangle" Then
            activeToolNumber = 3
        ElseIf activeTool = "circle" Then
            activeToolNumber = 4
        ElseIf activeTool = "filledcircle" Then
            activeToolNumber = 5
        ElseIf activeTool = "curved_line" Then
            activeToolNumber = 6
        End If

        Dim DbConnection As SqlCeConnection
        DbConnection = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")

        'open the database
        DbConnection.Open()
        Dim drow As SqlCeDataReader


        'define and execute the insert command.
        Dim insertString As String = "INSERT INTO shape (pic_name,x1,y1,x2,y2,pen_tip,current_color,shape_type) VALUES "
        ' Only pic_name is a parameter; the numbers are placed in the SQL text as quoted literals
        ' that the int columns receive after conversion. The y1 literal carries a leading space
        ' inside its quotes.
        insertString &= "(@pic_name"
        insertString &= ","
        insertString &= "'" & line1_x1
        insertString &= "',"
        insertString &= "' " & line1_y1
        insertString &= "',"
        insertString &= "'" & mouseXpos
        insertString &= "',"
        insertString &= "'" & mouseYpos
        insertString &= "',"
        ' The value list follows the column list: pentip goes to pen_tip, currentColor to
        ' current_color, and activeToolNumber to shape_type.
        insertString &= "'" & pentip
        insertString &= "',"
        insertString &= "'" & currentColor
        insertString &= "',"
        insertString &= "'" & activeToolNumber

        insertString = insertString & " ') "



        Dim command As SqlCeCommand = New SqlCeCommand(insertString, DbConnection)
        command.Parameters.AddWithValue("@pic_name", newPicName)
        ' Each call inserts exactly one shape row tagged with the current newPicName, and line_id
        ' numbers the rows in insert order.
        drow = command.ExecuteReader
        'close binding for dbase access
        drow.Close()

        'close the database
        DbConnection.Close()
    End Sub

End Class
