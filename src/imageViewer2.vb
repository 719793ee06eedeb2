' Shows a page of nine thumbnails whose file paths come from a local SQL Server CE database, and
' lets the user pick one. On load, fillPicboxes fills each empty picture box by setting the shared
' filenumber (10 to 18), calling getPath, and reading the path it leaves in imageViewer.bgPath.
' Clicking a box starts that box's timer, which grows the box for a few ticks. The timer then
' restores the box's size, looks up the same file number again, and hands the chosen path to
' home.useBGPic. The menu items and buttons switch to other forms through formTracker, replacing
' any instance it already holds.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Public Class imageViewer2
    ''' <summary>
    ''' Shared fields here belong to the type, not to one form instance. The path lookup below
    ''' writes to imageViewer.bgPath, not to this class's bgPath.
    ''' </summary>
    Public Shared filename As String
    Dim posOfDot As Integer
    Dim extension As String
    Dim extensionResult As Integer = 0
    Public Shared bgPath As String
    Public Shared filepicbox1 As String
    Public Shared filepicbox2 As String
    Public Shared filepicbox3 As String
    Public Shared filepicbox4 As String
    Public Shared filepicbox5 As String
    Public Shared filepicbox6 As String
    Public Shared filepicbox7 As String
    Public Shared filepicbox8 As String
    Public Shared filepicbox9 As String

    ''' <summary>
    ''' A single tick counter is shared by all nine grow timers. Each click resets it to 0, so only
    ''' one animation should run at a time.
    ''' </summary>
    Dim ticks As Integer

    ''' <summary>
    ''' The original sizes are restored when a grow animation ends. They are recorded once in the
    ''' Load handler.
    ''' </summary>
    Dim picbox1_StartWidth As Integer
    Dim picbox1_StartHeight As Integer
    Dim picbox2_StartWidth As Integer
    Dim picbox2_StartHeight As Integer
    Dim picbox3_StartWidth As Integer
    Dim picbox3_StartHeight As Integer
    Dim picbox4_StartWidth As Integer
    Dim picbox4_StartHeight As Integer
    Dim picbox5_StartWidth As Integer
    Dim picbox5_StartHeight As Integer
    Dim picbox6_StartWidth As Integer
    Dim picbox6_StartHeight As Integer
    Dim picbox7_StartWidth As Integer
    Dim picbox7_StartHeight As Integer
    Dim picbox8_StartWidth As Integer
    Dim picbox8_StartHeight As Integer
    Dim picbox9_StartWidth As Integer
    Dim picbox9_StartHeight As Integer
    ''' <summary>
    ''' This selects the database row for getPath. fillPicboxes and the tick handlers overwrite it
    ''' with 10 to 18 before every lookup.
    ''' </summary>
    Public Shared filenumber As Integer = 0
    ''' <summary>
    ''' This is evaluated once, when the type is initialised. At that point filename is still
    ''' Nothing and filenumber is 0, so it holds "0" and does not follow later changes.
    ''' </summary>
    Public Shared totfile As String = filename & filenumber
    Private Sub imageViewer2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Every start width and height is read from PictureBox1. As a result, each box is restored
        ' to PictureBox1's size at load time after its animation.
        picbox1_StartWidth = PictureBox1.Width
        picbox1_StartHeight = PictureBox1.Height
        picbox2_StartWidth = PictureBox1.Width
        picbox2_StartHeight = PictureBox1.Height
        picbox3_StartWidth = PictureBox1.Width
        picbox3_StartHeight = PictureBox1.Height
        picbox4_StartWidth = PictureBox1.Width
        picbox4_StartHeight = PictureBox1.Height
        picbox5_StartWidth = PictureBox1.Width
        picbox5_StartHeight = PictureBox1.Height
        picbox6_StartWidth = PictureBox1.Width
        picbox6_StartHeight = PictureBox1.Height
        picbox7_StartWidth = PictureBox1.Width
        picbox7_StartHeight = PictureBox1.Height
        picbox8_StartWidth = PictureBox1.Width
        picbox8_StartHeight = PictureBox1.Height
        picbox9_StartWidth = PictureBox1.Width
        picbox9_StartHeight = PictureBox1.Height


        ' This page covers file numbers 10 through 18, so a count above 18 means there are further
        ' files. In that case the panel for moving on is shown.
        If imageViewer.numOfFiles > 18 Then
            morePanel.Visible = True
        End If

        ' Filling runs after the sizes are captured, so loading images cannot affect the recorded
        ' start sizes.
        fillPicboxes()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Any existing home form is closed and replaced, so formTracker always points at a freshly
        ' created instance before it is shown.
        If formTracker.frmhome Is Nothing Then
            formTracker.frmhome = New home
        Else
            formTracker.frmhome.Close()
            formTracker.frmhome = New home
        End If
        formTracker.frmhome.Show()
    End Sub
    ''' <summary>
    ''' A box is filled only while its Image is Nothing. Calling this again therefore loads only the
    ''' boxes that emptyPics has cleared, or that found no row last time. The form title cycles
    ''' through "Working." variants as a crude progress indicator while the bitmaps load, then
    ''' returns to the normal title.
    ''' </summary>
    Sub fillPicboxes()

        Me.Text = "Working."
        If PictureBox1.Image Is Nothing Then
            ' Box n uses file number n + 9. For example, PictureBox1 uses 10 and PictureBox9 uses
            ' 18. getPath reads this shared field, so it must be set before each call.
            filenumber = 10
            getPath()
            ' getPath resets the path to Nothing when no row matches. That leaves the box empty
            ' instead of reusing the previous box's path.
            If imageViewer.bgPath IsNot Nothing Then
                ' A new Bitmap is opened straight from the stored file path. Nothing here catches
                ' a missing or unreadable file.
                PictureBox1.Image = New Bitmap(imageViewer.bgPath)

            End If

        End If

        If PictureBox2.Image Is Nothing Then
            filenumber = 11
            getPath()
            If imageViewer.bgPath IsNot Nothing Then
                PictureBox2.Image = New Bitmap(imageViewer.bgPath)

            End If
        End If

        If PictureBox3.Image Is Nothing Then
            filenumber = 12
            getPath()
            If imageViewer.bgPath IsNot Nothing Then
                PictureBox3.Image = New Bitmap(imageViewer.bgPath)

            End If
        End If
        Me.Text = "Working..."
        If PictureBox4.Image Is Nothing Then
            filenumber = 13
            getPath()
            If imageViewer.bgPath IsNot Nothing Then
                PictureBox4.Image = New Bitmap(imageViewer.bgPath)
            End If

        End If


        If PictureBox5.Image Is Nothing Then
            filenumber = 14
            getPath()
            If imageViewer.bgPath IsNot Nothing Then
                PictureBox5.Image = New Bitmap(imageViewer.bgPath)
            End If

        End If
        If PictureBox6.Image Is Nothing Then
            filenumber = 15
            getPath()
            If imageViewer.bgPath IsNot Nothing Then
                PictureBox6.Image = New Bitmap(imageViewer.bgPath)
            End If
        End If
        Me.Text = "Working."
        If PictureBox7.Image Is Nothing Then
            filenumber = 16
            getPath()


            If imageViewer.bgPath IsNot Nothing Then
                PictureBox7.Image = New Bitmap(imageViewer.bgPath)
            End If
        End If
        If PictureBox8.Image Is Nothing Then
            filenumber = 17
            getPath()


            If imageViewer.bgPath IsNot Nothing Then
                PictureBox8.Image = New Bitmap(imageViewer.bgPath)
            End If
        End If
        Me.Text = "Working..."
        If PictureBox9.Image Is Nothing Then
            filenumber = 18
            getPath()


            If imageViewer.bgPath IsNot Nothing Then
                PictureBox9.Image = New Bitmap(imageViewer.bgPath)
            End If
        End If

        ' The title is restored once all nine boxes have been tried.
        Me.Text = "ValleMex"

    End Sub
    ''' <summary>
    ''' This looks up the path for the current filenumber and leaves it in the shared
    ''' imageViewer.bgPath. Callers read that field after it returns.
    ''' </summary>
    Sub getPath()

        ' The field is cleared first, so "no matching row" shows up as Nothing to the callers.
        imageViewer.bgPath = Nothing
        Dim conn As SqlCeConnection
        Dim command As SqlCeCommand
        Dim dReader As SqlCeDataReader
        ' Each call opens and closes its own connection to the database file at a fixed device
        ' path. fillPicboxes therefore opens it up to nine times.
        conn = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
        conn.Open()
        Dim sqlstring As String = "SELECT file_loc FROM imageviewer WHERE file_num = @filenum"
        command = New SqlCeCommand(sqlstring, conn)
        ' The number is bound as a string parameter rather than concatenated into the SQL text.
        command.Parameters.AddWithValue("@filenum", CStr(filenumber))
        dReader = command.ExecuteReader()
        ' When several rows share a file_num, each one overwrites the previous value, so the last
        ' row read wins.
        While (dReader.Read())
            Me.Text = "Working.."
            imageViewer.bgPath = dReader.Item("file_loc")
        End While
        Me.Text = "ValleMex"
        dReader.Close()
        conn.Close()
        If imageViewer.bgPath Is Nothing Then

        Else
            ' Trailing whitespace is trimmed, for example from a padded fixed-length column,
            ' before the value is used as a file path. The Nothing branch above is skipped,
            ' because TrimEnd cannot be called on Nothing.
            imageViewer.bgPath = imageViewer.bgPath.TrimEnd
        End If
    End Sub
    ''' <summary>
    ''' Each box gets the same Image object as PictureBoxBlank instead of Nothing. Because of that,
    ''' fillPicboxes would not treat these boxes as empty afterwards.
    ''' </summary>
    Sub clearPicboxes()
        PictureBox1.Image = PictureBoxBlank.Image
        PictureBox2.Image = PictureBoxBlank.Image
        PictureBox3.Image = PictureBoxBlank.Image
        PictureBox4.Image = PictureBoxBlank.Image
        PictureBox5.Image = PictureBoxBlank.Image
        PictureBox6.Image = PictureBoxBlank.Image
        PictureBox7.Image = PictureBoxBlank.Image
        PictureBox8.Image = PictureBoxBlank.Image
        PictureBox9.Image = PictureBoxBlank.Image
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The shared counter is reset so the timer started next runs its full animation from the
        ' first tick.
        ticks = 0
        GrowTimerPicbox1.Enabled = True

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ticks = 0
        GrowTimerPicbox2.Enabled = True


    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ticks = 0
        GrowTimerPicbox3.Enabled = True

    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ticks = 0
        GrowTimerPicbox4.Enabled = True
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ticks = 0
        GrowTimerPicbox5.Enabled = True

    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        ticks = 0
        GrowTimerPicbox6.Enabled = True

    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        ticks = 0
        GrowTimerPicbox7.Enabled = True
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        ticks = 0
        GrowTimerPicbox8.Enabled = True
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ticks = 0
        GrowTimerPicbox9.Enabled = True

    End Sub
    ''' <summary>
    ''' On ticks 1 through 9, the box grows by the form width divided by 120 and by Me.Height /
    ''' Me.Height, which is 1 pixel. For example, a 240-pixel-wide form adds 2 to the width each
    ''' tick, so 18 after nine ticks. The growth value is a Double converted to Integer. On tick 10
    ''' the timer stops, the box returns to its recorded size, the path for this box's file number
    ''' (10) is fetched again, and home.useBGPic takes over before this form hides.
    ''' </summary>
    Private Sub GrowTimerPicbox1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox1.Tick

        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox1.Width = PictureBox1.Width + Me.Width / 120
            PictureBox1.Height = PictureBox1.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox1.Enabled = False
            PictureBox1.Width = picbox1_StartWidth
            PictureBox1.Height = picbox1_StartHeight
            ticks = 0
            filenumber = 10
            ' The path is looked up again rather than reused from filling, because other lookups
            ' may have overwritten the shared imageViewer.bgPath since then. It must be in place
            ' before home.useBGPic runs.
            getPath()
            ' Images are set to Nothing so the next fillPicboxes call on this instance reloads
            ' every box.
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the PictureBox1 timer, for PictureBox2 and file number 11.
    ''' </summary>
    Private Sub GrowTimerPicbox2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox2.Tick

        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox2.Width = PictureBox2.Width + Me.Width / 120
            PictureBox2.Height = PictureBox2.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox2.Enabled = False
            PictureBox2.Width = picbox2_StartWidth
            PictureBox2.Height = picbox2_StartHeight
            ticks = 0
            filenumber = 11
            getPath()
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the PictureBox1 timer, for PictureBox3 and file number 12.
    ''' </summary>
    Private Sub GrowTimerPicbox3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox3.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox3.Width = PictureBox3.Width + Me.Width / 120
            PictureBox3.Height = PictureBox3.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox3.Enabled = False
            PictureBox3.Width = picbox3_StartWidth
            PictureBox3.Height = picbox3_StartHeight
            ticks = 0
            filenumber = 12
            getPath()
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the PictureBox1 timer, for PictureBox4 and file number 13.
    ''' </summary>
    Private Sub GrowTimerPicbox4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox4.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox4.Width = PictureBox4.Width + Me.Width / 120
            PictureBox4.Height = PictureBox4.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox4.Enabled = False
            PictureBox4.Width = picbox4_StartWidth
            PictureBox4.Height = picbox4_StartHeight
            ticks = 0
            filenumber = 13
            getPath()
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the PictureBox1 timer, for PictureBox5 and file number 14.
    ''' </summary>
    Private Sub GrowTimerPicbox5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox5.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox5.Width = PictureBox5.Width + Me.Width / 120
            PictureBox5.Height = PictureBox5.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox5.Enabled = False
            PictureBox5.Width = picbox5_StartWidth
            PictureBox5.Height = picbox5_StartHeight
            ticks = 0
            filenumber = 14
            getPath()
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the PictureBox1 timer, for PictureBox6 and file number 15.
    ''' </summary>
    Private Sub GrowTimerPicbox6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox6.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox6.Width = PictureBox6.Width + Me.Width / 120
            PictureBox6.Height = PictureBox6.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox6.Enabled = False
            PictureBox6.Width = picbox6_StartWidth
            PictureBox6.Height = picbox6_StartHeight
            ticks = 0
            filenumber = 15
            getPath()
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the PictureBox1 timer, for PictureBox7 and file number 16.
    ''' </summary>
    Private Sub GrowTimerPicbox7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox7.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox7.Width = PictureBox7.Width + Me.Width / 120
            PictureBox7.Height = PictureBox7.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox7.Enabled = False
            PictureBox7.Width = picbox7_StartWidth
            PictureBox7.Height = picbox7_StartHeight
            ticks = 0
            filenumber = 16
            getPath()
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the PictureBox1 timer, for PictureBox8 and file number 17.
    ''' </summary>
    Private Sub GrowTimerPicbox8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox8.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox8.Width = PictureBox8.Width + Me.Width / 120
            PictureBox8.Height = PictureBox8.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox8.Enabled = False
            PictureBox8.Width = picbox8_StartWidth
            PictureBox8.Height = picbox8_StartHeight
            ticks = 0
            filenumber = 17
            getPath()
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the PictureBox1 timer, for PictureBox9 and file number 18. The final
    ''' step calls Close instead of Hide.
    ''' </summary>
    Private Sub GrowTimerPicbox9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox9.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox9.Width = PictureBox9.Width + Me.Width / 120
            PictureBox9.Height = PictureBox9.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox9.Enabled = False
            PictureBox9.Width = picbox9_StartWidth
            PictureBox9.Height = picbox9_StartHeight
            ticks = 0
            filenumber = 18
            getPath()
            emptyPics()
            home.useBGPic()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' This moves to the next page. The images are cleared and the nine boxes disposed, then any
    ''' tracked imageViewer3a is closed and replaced by a new one before this form hides.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        emptyPics()
        ' This must follow emptyPics. After the boxes are disposed, this instance's picture boxes
        ' can no longer be filled again.
        emptyPics2()
        If formTracker.frmimageViewer3A Is Nothing Then
            formTracker.frmimageViewer3A = New imageViewer3a
        Else
            formTracker.frmimageViewer3A.Close()
            formTracker.frmimageViewer3A = New imageViewer3a
        End If
        formTracker.frmimageViewer3A.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' This does the same as MenuItem1: it replaces any tracked home form with a new one and shows
    ''' it.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If formTracker.frmhome Is Nothing Then
            formTracker.frmhome = New home
        Else
            formTracker.frmhome.Close()
            formTracker.frmhome = New home
        End If
        formTracker.frmhome.Show()
    End Sub

    ''' <summary>
    ''' This goes back to the imageViewer form, replacing any tracked instance. The images are
    ''' cleared after the new form is shown and before this one hides.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmimageViewer Is Nothing Then
            formTracker.frmimageViewer = New imageViewer
        Else
            formTracker.frmimageViewer.Close()
            formTracker.frmimageViewer = New imageViewer
        End If
        formTracker.frmimageViewer.Show()
        emptyPics()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Setting each Image to Nothing marks every box as empty for fillPicboxes. The bitmaps
    ''' themselves are not disposed here.
    ''' </summary>
    Sub emptyPics()
        PictureBox1.Image = Nothing
        PictureBox2.Image = Nothing
        PictureBox3.Image = Nothing
        PictureBox4.Image = Nothing
        PictureBox5.Image = Nothing
        PictureBox6.Image = Nothing
        PictureBox7.Image = Nothing
        PictureBox8.Image = Nothing
        PictureBox9.Image = Nothing
    End Sub
    ''' <summary>
    ''' This disposes the picture box controls themselves, not just their images. It is only called
    ''' from Button1 when leaving this page.
    ''' </summary>
    Sub emptyPics2()
        PictureBox1.Dispose()
        PictureBox2.Dispose()
        PictureBox3.Dispose()
        PictureBox4.Dispose()
        PictureBox5.Dispose()
        PictureBox6.Dispose()
        PictureBox7.Dispose()
        PictureBox8.Dispose()
        PictureBox9.Dispose()

    End Sub
End Class
