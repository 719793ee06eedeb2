' Menu, button and timer handlers for the drawing form: choosing colours and the eraser,
' single-step and multi-step undo against the shape table, zooming and returning to normal view,
' saving the buffer bitmap, choosing and showing a background picture, and sliding help and dialog
' panels in and out. A click handler sets a shared step (panel_ymov or panel_xmov) and then
' enables that panel's timer. Each tick adds the step to the panel's stored position and switches
' the timer off at one of two limits. After any change to stored shapes or to the background, the
' picture in m_BufferBitmap is rebuilt with loadPic2 or loadPic_withBG, chosen by importFileName
' and backgroundVisible.
Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Undo happens first, and the last tool, ruler and colour are restored afterwards. Rulers are
    ''' deselected at the start so the restore step decides which ruler shows as active.
    ''' </summary>
    Private Sub undo_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles undo_btn.Click
        deselectAllRulers()
        undo_btn.Image = New System.Drawing.Bitmap(strAppDir & "/undo_mini_on.jpg")
        undo()
        getLastTool()
        getLastRuler()
        getLastColor()

    End Sub

    ''' <summary>
    ''' Each palette click stops colorBarTimer, clears every colour highlight, and builds a new pen
    ''' and brush in the chosen colour. The pen uses whatever width pentip holds at that moment.
    ''' eraserUsedLast is reset to 0 so later code treats the pen as a colour rather than the
    ''' eraser.
    ''' </summary>
    Private Sub aqua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aqua.Click

        colorBarTimer.Enabled = False

        deselectAllColors()
        aqua.Image = New Bitmap(strAppDir & "/toolcolor_aqua_on.jpg")
        penColor = New Pen(Drawing.Color.Aqua, pentip)
        br = New SolidBrush(Color.Aqua)
        ' The colour index also selects the stop position in activeColorBarTimer_Tick; aqua is 12.
        currentColor = 12
        eraserUsedLast = 0

    End Sub

    ''' <summary>
    ''' Same steps as the aqua handler, with index 13.
    ''' </summary>
    Private Sub fuchsia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fuchsia.Click
        colorBarTimer.Enabled = False

        deselectAllColors()
        fuchsia.Image = New Bitmap(strAppDir & "/toolcolor_fuchsia_on.jpg")
        penColor = New Pen(Drawing.Color.Fuchsia, pentip)
        br = New SolidBrush(Color.Fuchsia)
        currentColor = 13
        eraserUsedLast = 0

    End Sub

    ''' <summary>
    ''' Same steps as the aqua handler, with index 14.
    ''' </summary>
    Private Sub navy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles navy.Click
        colorBarTimer.Enabled = False

        deselectAllColors()
        navy.Image = New Bitmap(strAppDir & "/toolcolor_navy_on.jpg")
        penColor = New Pen(Drawing.Color.Navy, pentip)
        br = New SolidBrush(Color.Navy)
        currentColor = 14
        eraserUsedLast = 0

    End Sub

    ''' <summary>
    ''' Same steps as the aqua handler, with index 15. Index 15 shares its colour-bar stop factor
    ''' (-4.3) with index 14.
    ''' </summary>
    Private Sub olive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles olive.Click
        colorBarTimer.Enabled = False

        deselectAllColors()
        olive.Image = New Bitmap(strAppDir & "/toolcolor_olive_on.jpg")
        penColor = New Pen(Drawing.Color.Olive, pentip)
        br = New SolidBrush(Color.Olive)
        currentColor = 15
        eraserUsedLast = 0

    End Sub

    ''' <summary>
    ''' Same steps as the aqua handler, with index 16.
    ''' </summary>
    Private Sub teal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles teal.Click
        colorBarTimer.Enabled = False

        deselectAllColors()
        teal.Image = New Bitmap(strAppDir & "/toolcolor_teal_on.jpg")
        penColor = New Pen(Drawing.Color.Teal, pentip)
        br = New SolidBrush(Color.Teal)
        currentColor = 16
        eraserUsedLast = 0

    End Sub

    ''' <summary>
    ''' Slides the load-picture panel back down. The extra 4 moves the stored position past the
    ''' open-position stop line before the first tick, so that tick cannot switch the timer straight
    ''' off.
    ''' </summary>
    Private Sub cancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelBtn.Click
        panel_ymov = 2
        loadPicPanel_ypos += 4
        loadPicPanelTimer.Enabled = True

    End Sub

    'Timer for the location of the active color box
    Private Sub activeColorBarTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles activeColorBarTimer.Tick

        colorBar_ypos += ymov

        ' Each block below is the same test with a different factor. A stop happens only when the
        ' position has crossed the target in the direction ymov is moving.
        If currentColor = 1 Then
            If colorBar_ypos < (startColorBarYpos * 0.9) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * 0.9) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If
        If currentColor = 2 Then
            If colorBar_ypos < (startColorBarYpos * 0.9) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * 0.9) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If

        If currentColor = 3 Then
            If colorBar_ypos < (startColorBarYpos * 0.8) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * 0.8) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If

        If currentColor = 4 Then
            If colorBar_ypos < (startColorBarYpos * 0.68) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * 0.68) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If

        ' Index 5 is the value eraser_mini_Click sets, so choosing the eraser also moves the bar
        ' to this target.
        If currentColor = 5 Then
            If colorBar_ypos < (startColorBarYpos * 0.9) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * 0.9) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If

        If currentColor = 6 Then
            If colorBar_ypos < (startColorBarYpos * 0.34) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * 0.34) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If

        If currentColor = 7 Then
            If colorBar_ypos < (startColorBarYpos * -1.03) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -1.03) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If

        If currentColor = 8 Then
            If colorBar_ypos < (startColorBarYpos * -1.6) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -1.6) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If

        If currentColor = 9 Then
            If colorBar_ypos < (startColorBarYpos * -1.72) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -1.72) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If

        If currentColor = 10 Then
            If colorBar_ypos < (startColorBarYpos * -2.8) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -2.8) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If


        If currentColor = 11 Then
            If colorBar_ypos < (startColorBarYpos * -3.3) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -3.3) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If
        If currentColor = 12 Then
            If colorBar_ypos < (startColorBarYpos * -3.6) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -3.6) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If
        If currentColor = 13 Then
            If colorBar_ypos < (startColorBarYpos * -4.1) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -4.1) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If
        If currentColor = 14 Then
            If colorBar_ypos < (startColorBarYpos * -4.3) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -4.3) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If
        If currentColor = 15 Then
            If colorBar_ypos < (startColorBarYpos * -4.3) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -4.3) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If
        If currentColor = 16 Then
            If colorBar_ypos < (startColorBarYpos * -4.35) And ymov = -2 Then
                activeColorBarTimer.Enabled = False
            ElseIf colorBar_ypos > (startColorBarYpos * -4.35) And ymov = 2 Then
                activeColorBarTimer.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selecting the eraser sets the shared pentip to 10. Colour handlers build their pens from
    ''' pentip, so a colour chosen afterwards also draws at width 10 until something else changes
    ''' pentip. The colour in use is kept in oldColor before currentColor becomes 5, and
    ''' eraserUsedLast = 1 marks the eraser as the last drawing choice.
    ''' </summary>
    Private Sub eraser_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eraser_mini.Click
        deselectAllRulers()
        deselectAllTools()
        eraser_mini.Image = New Bitmap(strAppDir & "/eraser_mini_on.jpg")
        pentip = 10
        mouseOn = 0
        penColor5 = New Pen(Color.White, pentip)
        oldColor = currentColor
        currentColor = 5
        eraserUsedLast = 1

    End Sub

    ''' <summary>
    ''' Confirms erasing the picture. Clearing importFileName means later rebuilds take the loadPic2
    ''' path with no background. The panel then slides down in the same way as the cancel buttons.
    ''' </summary>
    Private Sub yesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yesButton.Click
        deletePic()
        importFileName = Nothing

        panel_ymov = 2
        erasePicPanel_ypos += 4
        erasePicPanelTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Closes the erase panel without deleting anything.
    ''' </summary>
    Private Sub noButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noButton.Click
        panel_ymov = 2
        erasePicPanel_ypos += 4
        erasePicPanelTimer.Enabled = True

    End Sub

    Private Sub cancelEraseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelEraseButton.Click
        panel_ymov = 2
        erasePicPanel_ypos += 4
        erasePicPanelTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Opening a help panel disables the drawing tools until that panel's close button calls
    ''' enableTools. The panel slides up with a step of -2.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        disableTools()

        panel_ymov = -2
        helpShapePanel.BringToFront()
        helpShapePanel.Visible = True
        helpShapeTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' The help panel timers below all follow this pattern. Moving up, the timer stops once the
    ''' position falls below the toolbar height plus 5. Moving down, it stops once the position
    ''' passes the panel's start position and then hides the panel. Only the stored position field
    ''' changes here.
    ''' </summary>
    Private Sub helpShapeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpShapeTimer.Tick
        helpShapePanel_ypos += panel_ymov


        If helpShapePanel_ypos < (straight_line.Height + 5) Then
            helpShapeTimer.Enabled = False

        ElseIf helpShapePanel_ypos > helpShapePanel_start_ypos Then
            helpShapeTimer.Enabled = False

            helpShapePanel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The extra 4 lifts the stored position above the upper stop line before the downward ticks
    ''' begin, so the first tick cannot meet the upper stopping test.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        panel_ymov = 2
        helpShapePanel_ypos += 4
        helpShapeTimer.Enabled = True
        enableTools()
    End Sub

    ''' <summary>
    ''' Turns off the rulers, both erasers and both undo buttons while a help panel covers the
    ''' canvas. enableTools reverses exactly this set.
    ''' </summary>
    Public Sub disableTools()
        ruler1.Enabled = False
        ruler2.Enabled = False
        ruler3.Enabled = False
        eraser_mini.Enabled = False
        eraser.Enabled = False
        undo_btn.Enabled = False
        undoMany.Enabled = False
    End Sub


    Public Sub enableTools()
        ruler1.Enabled = True
        ruler2.Enabled = True
        ruler3.Enabled = True
        eraser_mini.Enabled = True
        eraser.Enabled = True
        undo_btn.Enabled = True
        undoMany.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the pencil help panel the same way as the shape help.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        disableTools()

        panel_ymov = -2
        helpPencilPanel.BringToFront()
        helpPencilPanel.Visible = True
        helpPencilTimer.Enabled = True

    End Sub

    Private Sub helpPencilTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpPencilTimer.Tick
        helpPencilPanel_ypos += panel_ymov


        If helpPencilPanel_ypos < (straight_line.Height + 5) Then
            helpPencilTimer.Enabled = False

        ElseIf helpPencilPanel_ypos > helpPencilPanel_start_ypos Then
            helpPencilTimer.Enabled = False

            helpPencilPanel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the pencil help panel and re-enables the tools.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        panel_ymov = 2
        helpPencilPanel_ypos += 4
        helpPencilTimer.Enabled = True
        enableTools()
    End Sub

    ''' <summary>
    ''' Opens the undo help panel.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        disableTools()

        panel_ymov = -2
        helpUndoPanel.BringToFront()
        helpUndoPanel.Visible = True
        helpUndoTimer.Enabled = True

    End Sub

    Private Sub helpUndoTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpUndoTimer.Tick
        helpUndoPanel_ypos += panel_ymov


        If helpUndoPanel_ypos < (straight_line.Height + 5) Then
            helpUndoTimer.Enabled = False

        ElseIf helpUndoPanel_ypos > helpUndoPanel_start_ypos Then
            helpUndoTimer.Enabled = False

            helpUndoPanel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the undo help panel and re-enables the tools.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        panel_ymov = 2
        helpUndoPanel_ypos += 4
        helpUndoTimer.Enabled = True
        enableTools()
    End Sub

    ''' <summary>
    ''' Opens the colour help panel.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        disableTools()

        panel_ymov = -2
        helpColorPanel.BringToFront()
        helpColorPanel.Visible = True
        helpColorTimer.Enabled = True

    End Sub


    Private Sub helpColorTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpColorTimer.Tick
        helpColorPanel_ypos += panel_ymov


        If helpColorPanel_ypos < (straight_line.Height + 5) Then
            helpColorTimer.Enabled = False

        ElseIf helpColorPanel_ypos > helpColorPanel_start_ypos Then
            helpColorTimer.Enabled = False

            helpColorPanel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the colour help panel and re-enables the tools.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        panel_ymov = 2
        helpColorPanel_ypos += 4
        helpColorTimer.Enabled = True
        enableTools()
    End Sub

    ''' <summary>
    ''' Opens the FAQ help panel.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        disableTools()

        panel_ymov = -2
        helpFaqsPanel.BringToFront()
        helpFaqsPanel.Visible = True
        helpFaqsTimer.Enabled = True

    End Sub

    Private Sub helpFaqsTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpFaqsTimer.Tick
        helpFaqsPanel_ypos += panel_ymov


        If helpFaqsPanel_ypos < (straight_line.Height + 5) Then
            helpFaqsTimer.Enabled = False

        ElseIf helpFaqsPanel_ypos > helpFaqsPanel_start_ypos Then
            helpFaqsTimer.Enabled = False

            helpFaqsPanel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the FAQ help panel and re-enables the tools.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        panel_ymov = 2
        helpFaqsPanel_ypos += 4
        helpFaqsTimer.Enabled = True
        enableTools()
    End Sub

    ''' <summary>
    ''' Opens the about panel.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        disableTools()
        panel_ymov = -2
        helpAboutPanel.BringToFront()
        helpAboutPanel.Visible = True
        helpAboutTimer.Enabled = True

    End Sub

    Private Sub helpAboutTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpAboutTimer.Tick
        helpAboutPanel_ypos += panel_ymov


        If helpAboutPanel_ypos < (straight_line.Height + 5) Then
            helpAboutTimer.Enabled = False

        ElseIf helpAboutPanel_ypos > helpAboutPanel_start_ypos Then
            helpAboutTimer.Enabled = False

            helpAboutPanel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the about panel and re-enables the tools.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        panel_ymov = 2
        helpAboutPanel_ypos += 4
        helpAboutTimer.Enabled = True
        enableTools()
    End Sub

    ''' <summary>
    ''' Shows the undo-count panel. Unlike the help panels, this does not disable the tools. The
    ''' actual undo runs only when Button9 is pressed.
    ''' </summary>
    Private Sub undoMany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles undoMany.Click
        deselectAllRulers()
        undoMany.Image = New Bitmap(strAppDir & "/undo_on.jpg")

        panel_ymov = -2
        undoPanel.BringToFront()
        undoPanel.Visible = True
        undoPanelTimer.Enabled = True
        getLastRuler()
    End Sub

    ''' <summary>
    ''' Removes the most recent shape records for the current picture, as many times as the numeric
    ''' control says, then rebuilds the picture once at the end. The form title flips between
    ''' "Working." and "Working..." as a progress sign. The loop counter is the form field row, not
    ''' a local variable.
    ''' </summary>
    Public Sub multipleUndo()
        For Me.row = 1 To Convert.ToInt32(undoNumericUpDown.Value)
            Me.Text = "Working."
            ' Each pass opens its own connection to the sketch database and closes it at the end
            ' of the pass.
            Dim myConn As New SqlServerCe.SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
            myConn.Open()
            Dim strSql As String
            strSql = "SELECT line_id FROM shape WHERE pic_name = @pic_name ORDER BY line_id"
            Dim myCmd As New SqlCeCommand(strSql, myConn)
            myCmd.Parameters.AddWithValue("@pic_name", If(newPicName, String.Empty))
            Dim myReader As SqlCeDataReader = myCmd.ExecuteReader()

            ' Rows come back in ascending line_id, so after the loop shapeLineId holds the largest
            ' id. Example: with ids 3, 7 and 9, it ends as 9. If no rows match, shapeLineId keeps
            ' its earlier value.
            While myReader.Read()
                shapeLineId = CInt(myReader("line_id"))
            End While
            myReader.Close()


            Me.Text = "Working..."
            ' Every row carrying that line_id for this picture is deleted, so one undo step can
            ' remove several rows that make up one line.
            strSql = "DELETE FROM shape WHERE line_id = @line_id "
            strSql &= "AND pic_name = @pic_name "

            myCmd = New SqlCeCommand(strSql, myConn)
            myCmd.Parameters.AddWithValue("@line_id", CStr(shapeLineId))
            myCmd.Parameters.AddWithValue("@pic_name", If(newPicName, String.Empty))
            myReader = myCmd.ExecuteReader()

            Me.Text = "Working."
            myReader.Close()
            myConn.Close()
        Next
        Me.Text = "ValleMex"
        ' The rebuild is chosen the same way here as in normal view and unzoom: with no imported
        ' file, loadPic2 runs. With an import, backgroundVisible of 1 draws the background and 0
        ' does not. Any other value leaves the display as it was.
        If importFileName Is Nothing Then

            loadPic2()

        Else
            If backgroundVisible = 1 Then

                loadPic_withBG()
            ElseIf backgroundVisible = 0 Then

                loadPic2()
            End If

        End If

    End Sub

    ''' <summary>
    ''' The undo runs before the panel closes, and the last tool, ruler and colour are then restored
    ''' so the toolbar matches the state before the panel opened.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        multipleUndo()
        panel_ymov = 2
        getLastTool()
        getLastRuler()
        getLastColor()
        undoPanel_ypos += 4
        undoPanelTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Closes the undo panel without undoing.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        panel_ymov = 2
        undoPanel_ypos += 4
        undoPanelTimer.Enabled = True
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        panel_ymov = 2
        undoPanel_ypos += 4
        undoPanelTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes m_BufferBitmap to the Images folder under the application directory, in the format of
    ''' the checked radio button. Trailing spaces are trimmed from the name first. Example:
    ''' newPicName "cat  " with GIF checked gives Images/cat.gif. If no format button is checked,
    ''' nothing is written.
    ''' </summary>
    Public Sub saveBitmap()

        Dim SaveName As String
        SaveName = newPicName.TrimEnd()
        If m_BufferBitmap Is Nothing Then
            MsgBox("Sorry, there is no picture to save.", , "ValleMex")
        Else

            If gif_RadioButton.Checked = True Then
                m_BufferBitmap.Save(strAppDir & "/Images/" & SaveName & ".gif", ImageFormat.Gif)
            ElseIf jpeg_RadioButton.Checked = True Then
                m_BufferBitmap.Save(strAppDir & "/Images/" & SaveName & ".jpeg", ImageFormat.Jpeg)
            ElseIf bmp_RadioButton.Checked = True Then
                m_BufferBitmap.Save(strAppDir & "/Images/" & SaveName & ".bmp", ImageFormat.Bmp)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Timer for the render help panel, following the same stop rules as the other help panels.
    ''' </summary>
    Private Sub helpRenderTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpRenderTimer.Tick
        helpRenderPanel_ypos += panel_ymov


        If helpRenderPanel_ypos < (straight_line.Height + 5) Then
            helpRenderTimer.Enabled = False

        ElseIf helpRenderPanel_ypos > helpRenderPanel_start_ypos Then
            helpRenderTimer.Enabled = False

            helpRenderPanel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the render help panel and re-enables the tools.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        panel_ymov = 2
        helpRenderPanel_ypos += 4
        helpRenderTimer.Enabled = True
        enableTools()
    End Sub

    ''' <summary>
    ''' Timer for the save-as help panel.
    ''' </summary>
    Private Sub helpSaveAsTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpSaveAsTimer.Tick
        helpSaveAsPanel_ypos += panel_ymov


        If helpSaveAsPanel_ypos < (straight_line.Height + 5) Then
            helpSaveAsTimer.Enabled = False

        ElseIf helpSaveAsPanel_ypos > helpSaveAsPanel_start_ypos Then
            helpSaveAsTimer.Enabled = False

            helpSaveAsPanel.Visible = False
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        panel_ymov = 2
        helpSaveAsPanel_ypos += 4
        helpSaveAsTimer.Enabled = True
        enableTools()
    End Sub


    ''' <summary>
    ''' Opens the save-as help panel.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        disableTools()
        panel_ymov = -2
        helpSaveAsPanel.BringToFront()
        helpSaveAsPanel.Visible = True
        helpSaveAsTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Menu route to zoom, matching zoomGlass_Click: a zoom factor of 1 and then rectangle
    ''' selection.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        deselectAllRulers()
        zoomGlass.Image = New Bitmap(strAppDir & "/magGlass_on.jpg")
        zoomFactor = 1
        selectArea()

    End Sub

    Protected Overloads Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        ' m_BufferBitmap must exist before the first paint. e.Graphics belongs to the caller, so
        ' it is drawn on here and not handed to DrawForm, which disposes what it is given.
        e.Graphics.DrawImage(m_BufferBitmap, 0, 0)
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Before rebuilding, the zoomed buffer is saved as postZoom.bmp, the file loadBmp later reads.
    ''' The picture is then rebuilt from stored data, the zoom counter and factor are reset, and the
    ''' normal-view panel slides out horizontally.
    ''' </summary>
    Private Sub normalViewMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles normalViewMenuItem.Click
        m_BufferBitmap.Save(strAppDir & "/Images/postZoom.bmp", ImageFormat.Bmp)
        If importFileName Is Nothing Then

            loadPic2()

        Else
            If backgroundVisible = 1 Then

                loadPic_withBG()
            ElseIf backgroundVisible = 0 Then

                loadPic2()
            End If

        End If

        zoomcounter = 0
        zoomFactor = Nothing

        getLastRuler()
        getLastTool()

        panel_xmov = 2
        'Update panel location
        normalViewPanel_xpos += 4
        normalViewTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Puts the form into zoom-rectangle selection: the rectangle tool is shown as active, the
    ''' mouse state is armed, and activeTool becomes "zoomRectangle". status is not set before it is
    ''' tested, so it keeps its default value, which is not Cancel. Both branches therefore do the
    ''' same work, except that the first also sets zoomPromptStatus to 1.
    ''' </summary>
    Public Sub selectArea()
        Dim status As MsgBoxResult
        If zoomPromptStatus = 0 Then

            If status <> MsgBoxResult.Cancel Then
                selectingZoomArea = 1
                mouseOn = 1
                deselectAllTools()

                activeTool = "zoomRectangle"
                rectangle.Image = New Bitmap(strAppDir & "/rectangle_on.jpg")
                zoomPromptStatus = 1
            End If
        Else
            selectingZoomArea = 1
            mouseOn = 1
            deselectAllTools()

            activeTool = "zoomRectangle"
            rectangle.Image = New Bitmap(strAppDir & "/rectangle_on.jpg")
        End If

    End Sub


    Private Sub zoomGlass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomGlass.Click
        deselectAllRulers()
        zoomGlass.Image = New Bitmap(strAppDir & "/magGlass_on.jpg")
        zoomFactor = 1
        selectArea()

    End Sub

    ''' <summary>
    ''' Only slides the normal-view panel away. The picture is not rebuilt here.
    ''' </summary>
    Private Sub normalViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles normalViewButton.Click
        panel_xmov = 2
        'Update panel location
        normalViewPanel_xpos += 4
        normalViewTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds the unzoomed picture from stored data and clears zoomStatus, which ZoomImage sets
    ''' to 1. The last ruler and tool are then reselected.
    ''' </summary>
    Public Sub unzoom()

        If importFileName Is Nothing Then

            loadPic2()

        Else
            If backgroundVisible = 1 Then

                loadPic_withBG()
            ElseIf backgroundVisible = 0 Then

                loadPic2()
            End If

        End If

        zoomcounter = 0
        zoomStatus = 0
        getLastRuler()
        getLastTool()


    End Sub

    ''' <summary>
    ''' Enlarges the selected region into the buffer. The region starts at line1_x1, line1_y1 and
    ''' measures zoomWidth / zoomFactor by zoomHeight / zoomFactor. Example: zoomWidth 120,
    ''' zoomHeight 90 and zoomFactor 2 give a 60 by 45 region. That region is stretched over the
    ''' area starting at the side panel's width and the toolbar's height, with the form's full width
    ''' and height.
    ''' </summary>
    Public Sub ZoomImage()

        zoomStatus = 1
        Dim rectSource As Drawing.Rectangle


        Dim rectDest As New Drawing.Rectangle(line1_x1, line1_y1, CInt(zoomWidth / zoomFactor), CInt(zoomHeight / zoomFactor))


        rectSource = New Drawing.Rectangle(Panel1.Width, straight_line.Height, Me.Width, Me.Height)


        ' DrawImage takes the destination rectangle before the source. So the area described
        ' by rectDest is read from a copy of m_BufferBitmap, since g2 draws into that same
        ' bitmap, and stretched over rectSource.
        Dim bufferCopy As New Bitmap(m_BufferBitmap)
        g2.DrawImage(bufferCopy, rectSource, rectDest, GraphicsUnit.Pixel)
        bufferCopy.Dispose()

        ' A new Graphics object from CreateGraphics is passed because DrawForm disposes what it
        ' receives. After drawing, the normal-view panel slides in with a step of -2.
        DrawForm(Me.CreateGraphics())
        getLastTool()
        getLastRuler()
        panel_xmov = -2
        normalViewPanel.Visible = True

        normalViewTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Rebuilds the picture from the two files saved around a zoom. preZoom.bmp is drawn at the
    ''' origin. Then the canvas area of postZoom.bmp is scaled back into oldXpos, oldYpos, oldWidth
    ''' and oldHeight.
    ''' </summary>
    Public Sub loadBmp()

        Dim myBitmap As Bitmap
        ' Copying inside Using releases the file handle on preZoom.bmp, which lets the file be
        ' deleted just below. postZoom.bmp is opened directly and stays locked until myBitmap2 is
        ' disposed at the end.
        Using preZoomFile As New Bitmap(strAppDir & "/Images/preZoom.bmp")
            myBitmap = New Bitmap(preZoomFile)
        End Using
        Dim myBitmap2 As New Bitmap(strAppDir & "/Images/postZoom.bmp")
        If File.Exists(strAppDir & "/Images/preZoom.bmp") Then
            File.Delete(strAppDir & "/Images/preZoom.bmp")
        End If
        If File.Exists(strAppDir & "/Images/postZoom.bmp") Then
        End If


        ' Both the buffer and the form surface are cleared to the form's back colour before
        ' redrawing.
        m_BufferGraphics.Clear(Me.BackColor)
        formGraphics.Clear(Me.BackColor)
        Dim g As Graphics
        g = Graphics.FromImage(m_BufferBitmap)
        g.DrawImage(myBitmap, 0, 0)
        Dim rectSource As Drawing.Rectangle
        rectSource = New Drawing.Rectangle(Panel1.Width, straight_line.Height, Me.Width, Me.Height)

        Dim rectDest As New Drawing.Rectangle(oldXpos, oldYpos, oldWidth, oldHeight)
        g.DrawImage(myBitmap2, rectDest, rectSource, GraphicsUnit.Pixel)
        g.Dispose()

        DrawForm(Me.CreateGraphics())
        myBitmap2.Dispose()
    End Sub

    ''' <summary>
    ''' Only a Yes answer continues. replaceCurrentBG = 1 tells useBGPic that the new background
    ''' replaces the whole picture, which deletePic has just erased. Any open image viewer is closed
    ''' and a new one is shown, so each choice starts from a new viewer.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim status As MsgBoxResult

        status = MsgBox("Do you really want to erase the background AND all other parts of your picture?", MsgBoxStyle.YesNoCancel, "ValleMex")

        If status <> MsgBoxResult.Yes Then


        Else
            replaceCurrentBG = 1
            deletePic()
            If formTracker.frmimageViewer Is Nothing Then
                formTracker.frmimageViewer = New imageViewer
                formTracker.frmimageViewer.Show()
            Else

                formTracker.frmimageViewer.Close()
                formTracker.frmimageViewer = New imageViewer
                formTracker.frmimageViewer.Show()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds a background while keeping the drawing. With thumbnails chosen, the image viewer
    ''' provides the file. Otherwise the file dialog does, and useBGPic runs only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        replaceCurrentBG = 0

        If thumb_RadioButton.Checked = True Then


            If formTracker.frmimageViewer Is Nothing Then
                formTracker.frmimageViewer = New imageViewer
                formTracker.frmimageViewer.Show()

            Else

                formTracker.frmimageViewer.Close()
                formTracker.frmimageViewer = New imageViewer
                formTracker.frmimageViewer.Show()
            End If

        Else
            Dim result As DialogResult = OpenFileDialog1.ShowDialog()

            If result = DialogResult.OK Then

                importFileName = OpenFileDialog1.FileName

                useBGPic()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Both branches store the background and show it. The only difference is the checkmark:
    ''' replacing the picture checks showBG_MenuItem, while adding behind the drawing checks
    ''' ShowBG_W_PicMenuItem. The file name comes from imageViewer.bgPath, but the dialog's file
    ''' name wins when the file radio button is checked.
    ''' </summary>
    Public Sub useBGPic()
        If replaceCurrentBG = 0 Then

            importFileName = imageViewer.bgPath

            If file_RadioButton.Checked = True Then
                importFileName = OpenFileDialog1.FileName
            End If

            addToBgPics()
            backgroundVisible = 1
            hideBG_MenuItem.Checked = False
            showBG_MenuItem.Checked = False
            ShowBG_W_PicMenuItem.Checked = True
            loadPic_withBG()
        ElseIf replaceCurrentBG = 1 Then

            importFileName = imageViewer.bgPath

            If file_RadioButton.Checked = True Then
                importFileName = OpenFileDialog1.FileName
            End If

            addToBgPics()
            backgroundVisible = 1
            hideBG_MenuItem.Checked = False
            showBG_MenuItem.Checked = True
            ShowBG_W_PicMenuItem.Checked = False
            loadPic_withBG()
        End If
    End Sub

    ''' <summary>
    ''' Records which background file belongs to the picture, in a separate database file from the
    ''' shapes. On the first call (newBgStatus = 0) a row is inserted. The flag then becomes 1, so
    ''' later calls update that picture's existing row instead of adding another one.
    ''' </summary>
    Public Sub addToBgPics()
        importFileName = imageViewer.bgPath

        If file_RadioButton.Checked = True Then
            importFileName = OpenFileDialog1.FileName
        End If

        Dim strSql3 As String

        Dim myConn3 As New SqlServerCe.SqlCeConnection("Data Source=\My Documents\p_sketch2_dbase.sdf")
        myConn3.Open()


        Dim myCmd3 As SqlCeCommand
        Dim myReader3 As SqlCeDataReader


        If newBgStatus = 0 Then


            strSql3 = "INSERT INTO bg_pics (bg_pic_name, pic_name) VALUES "

            strSql3 &= "(@bg_pic_name, @pic_name) "

            myCmd3 = New SqlCeCommand(strSql3, myConn3)
            myCmd3.Parameters.AddWithValue("@bg_pic_name", If(importFileName, String.Empty))
            myCmd3.Parameters.AddWithValue("@pic_name", newPicName & " ")
            myReader3 = myCmd3.ExecuteReader()


            myReader3.Close()
            myConn3.Close()

        ElseIf newBgStatus = 1 Then


            strSql3 = "UPDATE bg_pics"
            strSql3 &= " SET bg_pic_name  = @bg_pic_name "

            strSql3 &= " WHERE pic_name = @pic_name "

            myCmd3 = New SqlCeCommand(strSql3, myConn3)
            myCmd3.Parameters.AddWithValue("@bg_pic_name", If(importFileName, String.Empty))
            myCmd3.Parameters.AddWithValue("@pic_name", If(newPicName, String.Empty))
            myReader3 = myCmd3.ExecuteReader()


            myReader3.Close()
            myConn3.Close()
        End If
        newBgStatus = 1


    End Sub

    ''' <summary>
    ''' State and checkmarks switch to hidden before importFileName is checked. So with no
    ''' background loaded, the message appears but the menu still shows hide as selected.
    ''' </summary>
    Private Sub hideBG_MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hideBG_MenuItem.Click
        backgroundVisible = 0


        hideBG_MenuItem.Checked = True
        showBG_MenuItem.Checked = False
        ShowBG_W_PicMenuItem.Checked = False


        If importFileName Is Nothing Then
            MsgBox("Sorry, there is no background to hide.  Please select 'Import A Photo' from the menu.", , "ValleMex")


        Else

            loadPic2()

        End If
    End Sub

    ''' <summary>
    ''' Shows the background behind the drawing when one has been imported, rebuilding through
    ''' loadPic_withBG.
    ''' </summary>
    Private Sub ShowBG_W_PicMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowBG_W_PicMenuItem.Click
        backgroundVisible = 1


        hideBG_MenuItem.Checked = False
        showBG_MenuItem.Checked = False
        ShowBG_W_PicMenuItem.Checked = True

        If importFileName Is Nothing Then
            Dim status As MsgBoxResult
            status = MsgBox("A background picture must be selected before it can be displayed.  Please select 'Import A Photo' from the menu.", , "ValleMex")
            ' With no background to show, the state and the checkmarks fall back to hide.
            backgroundVisible = 0
            hideBG_MenuItem.Checked = True


            showBG_MenuItem.Checked = False
            ShowBG_W_PicMenuItem.Checked = False


        Else
            loadPic_withBG()


        End If
    End Sub

    ''' <summary>
    ''' The undo panel stops moving up once its top is a full panel height above the form's bottom
    ''' edge, that is, once it is wholly inside the form. Moving down, it stops past its start
    ''' position and hides.
    ''' </summary>
    Private Sub undoPanelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles undoPanelTimer.Tick
        undoPanel_ypos += panel_ymov


        If undoPanel_ypos < (Me.Height - undoPanel.Height) Then
            undoPanelTimer.Enabled = False

        ElseIf undoPanel_ypos > undoPanel_start_ypos Then
            undoPanelTimer.Enabled = False

            undoPanel.Visible = False
        End If
    End Sub


End Class
