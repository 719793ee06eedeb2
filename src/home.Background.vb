' Slides the form's pop-up panels in and out, finds and paints a stored background picture behind
' the sketch, and handles menu items for undo, help and import. Each sliding panel is moved by its
' timer, which adds a shared step (panel_ymov or panel_xmov) to that panel's position on every
' tick. The handler that starts a slide sets the step's sign: negative opens, positive closes. A
' background picture is scaled into the off-screen buffer m_BufferGraphics and then pushed to the
' screen through DrawForm. backgroundVisible and the three background menu check marks are always
' set together.
Imports System.Drawing.Imaging
Imports System
Imports System.Data.SqlServerCe

Partial Public Class home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops in one of two ways: once the position passes the open end (form height minus panel
    ''' height), or once it runs back past its start position, which also hides the panel.
    ''' </summary>
    Private Sub erasePicPanelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles erasePicPanelTimer.Tick
        erasePicPanel_ypos += panel_ymov
        If erasePicPanel_ypos < (Me.Height - erasePicPanel.Height) Then
            erasePicPanelTimer.Enabled = False
        ElseIf erasePicPanel_ypos > erasepicpanel_start_ypos Then
            erasePicPanelTimer.Enabled = False
            erasePicPanel.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Same slide as the erase panel, but opening stops just below filledCircle, and the closing
    ''' stop calls loadPic after hiding the panel.
    ''' </summary>
    Private Sub loadPicPanelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadPicPanelTimer.Tick
        loadPicPanel_ypos += panel_ymov
        If loadPicPanel_ypos < (filledCircle.Height + 4) Then
            loadPicPanelTimer.Enabled = False
        ElseIf loadPicPanel_ypos > loadPicPanel_start_ypos Then
            loadPicPanelTimer.Enabled = False
            loadPicPanel.Visible = False
            ' loadPic runs only after the panel has finished closing.
            loadPic()
        End If

    End Sub


    ''' <summary>
    ''' A horizontal slide that opens until the position drops below undoMany's width plus 16
    ''' pixels.
    ''' </summary>
    Private Sub savePanelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savePanelTimer.Tick
        savePanel_xpos += panel_xmov
        If savePanel_xpos < (undoMany.Width + 16) Then
            savePanelTimer.Enabled = False
        ElseIf savePanel_xpos > savePanel_start_xpos Then
            savePanelTimer.Enabled = False
            savePanel.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Looks up the background picture stored for the board chosen in ComboBoxBoards and either
    ''' paints it or resets the state to "hide".
    ''' </summary>
    Public Sub ckForBackground()
        ' Cleared first so that a board with no row is recognised by the Nothing test below.
        importFileName = Nothing

        Dim pic_comboConnection As String = "Data Source=\My Documents\p_sketch2_dbase.sdf"
        Dim combo_myConnection As SqlCeConnection = New SqlCeConnection(pic_comboConnection)
        combo_myConnection.Open()

        Dim combo_myCommand As SqlCeCommand
        Dim combo_myReader As SqlCeDataReader
        Dim combo_sqlStatement As String = "SELECT bg_pic_name FROM bg_pics WHERE pic_name= @pic_name"

        combo_myCommand = New SqlCeCommand(combo_sqlStatement, combo_myConnection)
        combo_myCommand.Parameters.AddWithValue("@pic_name", ComboBoxBoards.Text)
        combo_myReader = combo_myCommand.ExecuteReader()
        ' If several rows match, the last one read wins; each value has trailing spaces trimmed
        ' before it is used as a file path.
        While combo_myReader.Read()
            Me.importFileName = CStr(combo_myReader("bg_pic_name"))
            Me.importFileName = importFileName.TrimEnd
        End While
        combo_myReader.Close()
        combo_myConnection.Close()

        If importFileName Is Nothing Then
            backgroundVisible = 0
            hideBG_MenuItem.Checked = True
            showBG_MenuItem.Checked = False
            ShowBG_W_PicMenuItem.Checked = False
        Else
            backgroundVisible = 1
            hideBG_MenuItem.Checked = False
            showBG_MenuItem.Checked = False
            ShowBG_W_PicMenuItem.Checked = True
            Dim imagey As New Bitmap(importFileName)

            ' The picture is stretched to a rectangle offset by Panel1's width on both axes. For
            ' example, a 240x320 form with Panel1.Width 20 gives x=20, y=20, width 220, height
            ' 300.
            Dim rectDestColor As New Rectangle(Panel1.Width, Panel1.Width, Me.Width - Panel1.Width, Me.Height - Panel1.Width)

            Dim rectSourceColor As New Rectangle(0, 0, imagey.Width, imagey.Height)
            ' Drawing goes to the back buffer first, so DrawForm shows the finished frame in one
            ' step.
            m_BufferGraphics.DrawImage(imagey, rectDestColor, rectSourceColor, GraphicsUnit.Pixel)
            DrawForm(Me.CreateGraphics)
            imagey.Dispose()
        End If

    End Sub

    Private Sub showBG_MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showBG_MenuItem.Click
        backgroundVisible = 1
        hideBG_MenuItem.Checked = False
        showBG_MenuItem.Checked = True
        ShowBG_W_PicMenuItem.Checked = False
        ' With no picture name set, the state and the check marks go back to "hide" and nothing
        ' is drawn.
        If importFileName Is Nothing Then
            Dim MsgBoxResult As MsgBoxResult
            MsgBoxResult = MsgBox("A background picture must be selected before it can be displayed.  Please select 'Import A Photo' from the menu.", MsgBoxStyle.OkOnly, "ValleMex")
            backgroundVisible = 0
            hideBG_MenuItem.Checked = True
            showBG_MenuItem.Checked = False
            ShowBG_W_PicMenuItem.Checked = False
        Else
            loadPic_withBG_Only()
        End If
        Me.Text = "ValleMex"
    End Sub

    ''' <summary>
    ''' Repaints the view with only the background picture, using the dialog's file when the file
    ''' option is chosen and otherwise the importFileName already held.
    ''' </summary>
    Public Sub loadPic_withBG_Only()
        Me.Refresh()
        Me.Text = "Working."

        ' The snapshot is taken before both surfaces are cleared, so it still holds the sketch.
        SaveSnapshot()
        m_BufferGraphics.Clear(Me.BackColor)
        formGraphics.Clear(Me.BackColor)

        If file_RadioButton.Checked = True Then
            Me.importFileName = OpenFileDialog1.FileName
        End If
        ' If no file option applies and importFileName is still Nothing, the Bitmap constructor
        ' throws here. showBG_MenuItem_Click checks for this before calling.
        Dim imagey As New Bitmap(importFileName)

        Dim rectDestColor As New Rectangle(Panel1.Width, Panel1.Width, Me.Width - Panel1.Width, Me.Height - Panel1.Width)

        Dim rectSourceColor As New Rectangle(0, 0, imagey.Width, imagey.Height)
        m_BufferGraphics.DrawImage(imagey, rectDestColor, rectSourceColor, GraphicsUnit.Pixel)
        DrawForm(Me.CreateGraphics)
        imagey.Dispose()

    End Sub

    Public Sub loadFiles()
        Dim di As New System.IO.DirectoryInfo("\Program Files")
        For Each myFile As IO.FileSystemInfo In di.GetFileSystemInfos()
        Next
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        loadFiles()
    End Sub

    Private Sub MenuItem28_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        deselectAllRulers()

        ' Shows the button's "on" image before undo runs, so the press is visible.
        undo_btn.Image = New Bitmap(strAppDir + "/undo_mini_on.jpg")
        undo()
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        deselectAllRulers()

        undoMany.Image = New Bitmap(strAppDir + "/undo_on.jpg")
        ' A negative vertical step makes undoPanelTimer slide undoPanel open.
        panel_ymov = -2
        undoPanel.BringToFront()
        undoPanel.Visible = True
        undoPanelTimer.Enabled = True
    End Sub


    Private Sub normalViewTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles normalViewTimer.Tick
        normalViewPanel_xpos += panel_xmov
        ' Opening stops once the position drops below Width/1.7; for a 240-wide form that is about
        ' 141.2.
        If normalViewPanel_xpos < (Me.Width / 1.7) Then
            normalViewTimer.Enabled = False
        ElseIf normalViewPanel_xpos > normalViewPanel_start_xpos Then
            normalViewTimer.Enabled = False
            normalViewPanel.Visible = False
            ' unzoom runs only after the panel has finished closing.
            unzoom()
        End If

    End Sub

    ''' <summary>
    ''' Tools are disabled before the help panel slides up, using the same -2 step as the undo
    ''' panel.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        disableTools()

        panel_ymov = -2
        helpRenderPanel.BringToFront()
        helpRenderPanel.Visible = True
        helpRenderTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' Tools are disabled, then the import panel slides in from the right with a -2 step.
    ''' </summary>
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        disableTools()

        panel_xmov = -2
        ImportPanel.BringToFront()
        ImportPanel.Visible = True
        ImportTimer.Enabled = True
    End Sub


    Private Sub ImportTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportTimer.Tick

        ImportPanel_xpos += panel_xmov
        If ImportPanel_xpos < (undoMany.Width + 4) Then
            ImportTimer.Enabled = False
        ElseIf ImportPanel_xpos > ImportPanel_start_xpos Then
            ImportTimer.Enabled = False
            ImportPanel.Visible = False
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        ' A positive step slides the import panel back to its start, where ImportTimer hides it.
        panel_xmov = 2
        ' The extra 4 moves the position clear of the open threshold. For example, with
        ' undoMany.Width 40 the panel rests at 42 or 43, and the nudge makes that 46 or 47 before
        ' the first tick.
        Me.ImportPanel_xpos += 4
        ImportTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Choosing either source option closes the import panel the same way as Button14.
    ''' </summary>
    Private Sub thumb_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thumb_RadioButton.CheckedChanged

        panel_xmov = 2
        Me.ImportPanel_xpos += 4
        ImportTimer.Enabled = True
    End Sub

    Private Sub file_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles file_RadioButton.CheckedChanged

        panel_xmov = 2
        Me.ImportPanel_xpos += 4
        ImportTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Counts ticks; at 180 the timer stops, a message box is shown and the form hides itself.
    ''' </summary>
    Private Sub TrialTimer_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrialTimer.Tick
        seconds = seconds + 1
        If seconds >= 180 Then
            TrialTimer.Enabled = False
            MsgBox("Thanks for using the trial version of ValleMex.  The full version can be purchased at sketchapp.example or handango.com", MsgBoxStyle.OkOnly, "ValleMex")
            Hide()
        End If
    End Sub

End Class
