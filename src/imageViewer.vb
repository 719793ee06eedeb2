' Shows image files from the subfolders of \My Documents as a paged grid of nine picture boxes,
' and passes a clicked image's path on to the home form. Choosing a folder clears the boxes,
' empties the imageviewer table and then scans the folder: each entry gets a running number, and
' each gif, jpeg, jpg or bmp file has its path and number written as a row. The grid is then
' filled by looking up rows by number, where box n on page p reads number (p-1)*9+n. Most state
' passes through class fields, above all filenumber and bgPath, so a caller must set filenumber
' just before calling getPath and read bgPath straight after it. Clicking a box starts a timer
' that grows the box for nine ticks, restores it, looks up its path and hides the form.
Imports System.Data.SqlServerCe
Imports System.IO

Public Class imageViewer

    ''' <summary>
    ''' Count of every entry found in the chosen folder, whether it is an image or not. It is
    ''' shared, so other classes can read it without an instance, and loadFilesInFolder rebuilds it
    ''' for each folder.
    ''' </summary>
    Public Shared numOfFiles As Integer
    ' -------------- List All Files in chosen Folder -----------------------------------
    Public Shared filename As String
    ''' <summary>
    ''' Position of the first dot in a name, where -1 means there is none. checkFolderForFiles and
    ''' checkExtension write it, and their callers read it straight after.
    ''' </summary>
    Dim posOfDot As Integer
    Dim extension As String
    ''' <summary>
    ''' Set by checkExtension: 1 when the name ends in an accepted image extension, 0 otherwise.
    ''' </summary>
    Dim extensionResult As Integer = 0
    ''' <summary>
    ''' Path passed between methods. loadFilesInFolder sets it before writePathInfo stores it, and
    ''' getPath sets it from the table. After a box is clicked, it holds that image's path when
    ''' home.useBGPic is called. Nothing means no row was found.
    ''' </summary>
    Public Shared bgPath As String
    ''' <summary>
    ''' Index of the folder picked in ComboBoxFolders, updated on every selection change.
    ''' </summary>
    Public Shared selectedFolder As Integer


    Private Sub imageViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Start sizes are recorded before any timer can grow a box, because the grow handlers
        ' restore these values when the animation ends. Every pair is taken from PictureBox1, so
        ' each box returns to PictureBox1's size.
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

        ' The folder list is built last, and choosing an item from it is what starts the file
        ' scan.
        loadfolderlist()
    End Sub

    'Home Helps Page
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Only one home form is kept in formTracker.frmhome. An existing one is closed and
        ' replaced by a new instance rather than reused, so each click shows a freshly built form.
        If formTracker.frmhome Is Nothing Then
            formTracker.frmhome = New home
        Else
            formTracker.frmhome.Close()
            formTracker.frmhome = New home
        End If
        formTracker.frmhome.Show()
    End Sub

    Private Sub ComboBoxFolders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFolders.SelectedIndexChanged
        ' Order matters here. The boxes are cleared and the table emptied before the scan, so
        ' images and rows from the previous folder cannot be found under the new folder's numbers.
        selectedFolder = ComboBoxFolders.SelectedIndex
        clearPicboxes()
        emptyTable()
        loadFilesInFolder()
    End Sub

    Sub loadfolderlist()

        ' Entries in \My Documents whose names contain no dot are treated as folders and listed. A
        ' folder whose name contains a dot is skipped, and a file name without a dot is listed.
        Dim ooinfo As New DirectoryInfo("\My Documents")
        For Each oitem As FileSystemInfo In ooinfo.GetFileSystemInfos
            folderName = oitem.Name
            ' checkFolderForFiles leaves its result in posOfDot, which the next line reads.
            checkFolderForFiles()
            If -1 = posOfDot Then
                ComboBoxFolders.Items.Add(oitem.Name)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Name passed to checkFolderForFiles through this field rather than as an argument;
    ''' loadfolderlist sets it just before each call.
    ''' </summary>
    Dim folderName As String
    Sub checkFolderForFiles()
        ' Passing "." to IndexOfAny turns it into a one-character array, so this finds the first
        ' dot, or returns -1 when there is none.
        posOfDot = folderName.IndexOfAny(".")
    End Sub

    Sub checkExtension()
        ' Reads the name from totfile, which the caller must set first. The extension runs from
        ' the first dot to the end, so "a.b.jpg" gives ".b.jpg" and is rejected.
        posOfDot = totfile.IndexOfAny(".")
        If posOfDot = -1 Then
            extensionResult = 0
            Exit Sub
        End If
        extension = totfile.Substring(posOfDot)
        ' Matching is exact: only the all-lowercase and all-uppercase forms are accepted, so
        ' ".Jpg" gives 0.
        If extension = ".gif" Then
            extensionResult = 1
        ElseIf extension = ".GIF" Then
            extensionResult = 1
        ElseIf extension = ".jpeg" Then
            extensionResult = 1
        ElseIf extension = ".JPEG" Then
            extensionResult = 1
        ElseIf extension = ".jpg" Then
            extensionResult = 1
        ElseIf extension = ".JPG" Then
            extensionResult = 1
        ElseIf extension = ".bmp" Then
            extensionResult = 1
        ElseIf extension = ".BMP" Then
            extensionResult = 1
        Else
            extensionResult = 0
        End If
    End Sub

    ''' <summary>
    ''' Row number shared between methods. During a scan it is each entry's 1-based position in the
    ''' folder. When boxes are filled, it is the slot that getPath looks up.
    ''' </summary>
    Public Shared filenumber As Integer = 0
    ''' <summary>
    ''' Computed once when the class is initialised. During the scan it is overwritten with each
    ''' entry's name before checkExtension reads it.
    ''' </summary>
    Public Shared totfile As String = filename & filenumber
    Sub loadFilesInFolder()
        ' The counters restart for each folder, so stored numbers begin again at 1.
        filenumber = 0
        numOfFiles = 0
        morePanel.Visible = False
        countLabel.Text = numOfFiles
        Dim oDirInfo As New DirectoryInfo("\My Documents\" & ComboBoxFolders.Text)
        For Each oItem As FileSystemInfo In oDirInfo.GetFileSystemInfos
            ' Every entry is appended to ComboBoxFiles after whatever items are already there.
            Me.ComboBoxFiles.Items.Add(oItem.Name)
            numOfFiles = numOfFiles + 1
            countLabel.Text = numOfFiles

            ' More than nine entries do not fit on one page, so the paging controls appear. The
            ' count includes entries that are not images.
            If numOfFiles > 9 Then
                morePanel.Visible = True
                page.Visible = True
            End If

            Me.Text = "Working."
            ' filenumber rises for every entry, not just images, so stored numbers follow folder
            ' order. For example, with "a.txt" then "b.jpg", b.jpg is stored as 2, and slot 1
            ' finds no row and stays empty.
            filenumber += 1
            totfile = oItem.Name
            If IsNothing(totfile) Then
            Else
                checkExtension()
                If extensionResult = 1 Then
                    ' Built with forward slashes, unlike the backslash path used to list the
                    ' folder. writePathInfo reads this field.
                    bgPath = "/My Documents/" & ComboBoxFolders.Text & "/" & totfile
                    writePathInfo()
                End If
            End If
        Next
        Me.Text = "ValleMex"
        ' Boxes are filled only after every row has been written, because fillPicboxes reads from
        ' the table.
        fillPicboxes()
    End Sub

    ''' <summary>
    ''' Removes the rows of imageviewer whose pic_id is below 1000; rows with pic_id 1000 or more
    ''' stay. The delete runs through a reader that is closed straight away.
    ''' </summary>
    Sub emptyTable()
        Dim conn As SqlCeConnection
        Dim cmd As SqlCeCommand
        Dim rdr As SqlCeDataReader

        'connect to the dbase
        conn = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")

        conn.Open()
        Dim sql As String = "Delete FROM imageviewer WHERE pic_id<1000"
        cmd = New SqlCeCommand(sql, conn)
        rdr = cmd.ExecuteReader

        rdr.Close()
        conn.Close()
    End Sub

    Sub writePathInfo()
        Dim conn As SqlCeConnection
        Dim cmd As SqlCeCommand
        Dim rdr As SqlCeDataReader

        'connect to the dbase
        conn = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")

        conn.Open()
        Dim sql As String
        sql = "INSERT INTO imageviewer (file_loc,file_num) VALUES "
        sql = sql & "(@file_loc"
        sql = sql & ","
        sql = sql & "'" & filenumber
        sql = sql & " ') "

        cmd = New SqlCeCommand(sql, conn)
        cmd.Parameters.AddWithValue("@file_loc", bgPath)
        rdr = cmd.ExecuteReader

        rdr.Close()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Fills page 1, where box n reads slot n. A box is loaded only when its Image is Nothing, so
    ''' callers run emptyPics first to reload boxes. When getPath finds no row, the box is left as
    ''' it is. Each Bitmap is opened from the stored path, and the window title cycles through
    ''' "Working" text to show progress.
    ''' </summary>
    Sub fillPicboxes()
        ' page.Text also serves as the current page number, which the grow handlers and Button1
        ' read.
        page.Text = "Page 1"
        Me.Text = "Working."

        If IsNothing(Me.PictureBox1.Image) Then
            ' filenumber must be set before each getPath call, because getPath reads it to choose
            ' the row.
            filenumber = 1
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox1.Image = myImage
            End If

        End If
        If IsNothing(Me.PictureBox2.Image) Then
            filenumber = 2
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox2.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox3.Image) Then
            filenumber = 3
            getPath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox3.Image = myImage
            End If
        End If
        Me.Text = "Working..."
        If IsNothing(Me.PictureBox4.Image) Then
            filenumber = 4
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox4.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox5.Image) Then
            filenumber = 5
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox5.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox6.Image) Then
            filenumber = 6
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox6.Image = myImage
            End If
        End If
        Me.Text = "Working."
        If IsNothing(Me.PictureBox7.Image) Then
            filenumber = 7
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox7.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox8.Image) Then
            filenumber = 8
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox8.Image = myImage
            End If
        End If
        Me.Text = "Working..."
        If IsNothing(Me.PictureBox9.Image) Then
            filenumber = 9
            getPath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox9.Image = myImage
            End If
        End If
        Me.Text = "ValleMex"
    End Sub

    ''' <summary>
    ''' Finds the row whose file_num equals filenumber and leaves its file_loc in bgPath. bgPath is
    ''' cleared first, so a missing row leaves Nothing rather than the previous path. If several
    ''' rows match, the last one read wins.
    ''' </summary>
    Sub getPath()
        bgPath = Nothing
        Dim conn As SqlCeConnection
        Dim cmd As SqlCeCommand
        Dim rdr As SqlCeDataReader

        'connect to the dbase
        conn = New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")

        conn.Open()

        Dim sql As String
        sql = "SELECT file_loc FROM imageviewer WHERE file_num = '"
        ' The number is inserted as quoted text, so filenumber 12 gives WHERE file_num = '12'.
        sql = sql & filenumber
        sql = sql & "'"

        cmd = New SqlCeCommand(sql, conn)
        rdr = cmd.ExecuteReader

        While rdr.Read
            Me.Text = "Working.."
            bgPath = rdr("file_loc")
        End While
        Me.Text = "ValleMex"
        rdr.Close()
        conn.Close()
        ' Trailing whitespace is trimmed from the stored path before it is used to open a file.
        If IsNothing(bgPath) Then
        Else
            bgPath = bgPath.TrimEnd
        End If
    End Sub

    ''' <summary>
    ''' Shows PictureBoxBlank's image in every box. This does not set Image to Nothing, so the fill
    ''' methods skip these boxes unless emptyPics runs afterwards.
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


    ''' <summary>
    ''' All nine grow timers share this count, and each box click resets it to 0.
    ''' </summary>
    Dim ticks As Integer 'Holds the growing/Shrinking ticks
    ''' <summary>
    ''' Size each box returns to when its grow animation ends. The Load handler sets these.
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
    ' -------------- Image One ---------------------------------------------------
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The click restarts the shared tick count and starts this box's grow timer; the rest of
        ' the work happens in the tick handler.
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
    ' -------------- Growing Picboxes ---------------------------------------
#Region "Growing Pic 1"
    Private Sub GrowTimerPicbox1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox1.Tick
        ' ticks rises once per tick. The box grows on ticks 1 to 9, and the tenth tick ends the
        ' animation.
        ticks = ticks + 1
        If ticks < 10 Then
            ' Width grows by the form width divided by 120, rounded into the integer property, for
            ' example 2 pixels per tick on a 240-pixel form. Height grows by Me.Height /
            ' Me.Height, which is 1 pixel.
            PictureBox1.Width = PictureBox1.Width + Me.Width / 120
            PictureBox1.Height = PictureBox1.Height + Me.Height / Me.Height
        Else
            ' The timer stops and the size is restored before the lookup, so the box is back at
            ' its start size when the form is shown again.
            GrowTimerPicbox1.Enabled = False
            PictureBox1.Width = picbox1_StartWidth
            PictureBox1.Height = picbox1_StartHeight
            ticks = 0
            ' The slot is (page-1)*9+box, so box 1 reads 1, 10 or 19 on pages 1, 2 or 3. If
            ' page.Text matches none of these, filenumber and bgPath keep their earlier values.
            If page.Text = "Page 1" Then
                filenumber = 1
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 10
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 19
                getpath()
            End If
            ' The boxes are emptied so the next fill loads fresh images. bgPath holds the clicked
            ' image's path when home.useBGPic runs, and the form is then hidden rather than
            ' closed.
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region

#Region "Growing Pic 2"
    Private Sub GrowTimerPicbox2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox2.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox2.Width = PictureBox2.Width + Me.Width / 120
            PictureBox2.Height = PictureBox2.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox2.Enabled = False
            PictureBox2.Width = picbox2_StartWidth
            PictureBox2.Height = picbox2_StartHeight
            ticks = 0
            ' Same flow as box 1; box 2 reads slot 2, 11 or 20.
            If page.Text = "Page 1" Then
                filenumber = 2
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 11
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 20
                getpath()
            End If
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region

#Region "Growing Pic 3"
    Private Sub GrowTimerPicbox3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox3.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox3.Width = PictureBox3.Width + Me.Width / 120
            PictureBox3.Height = PictureBox3.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox3.Enabled = False
            PictureBox3.Width = picbox3_StartWidth
            PictureBox3.Height = picbox3_StartHeight
            ticks = 0
            ' Same flow as box 1; box 3 reads slot 3, 12 or 21.
            If page.Text = "Page 1" Then
                filenumber = 3
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 12
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 21
                getpath()
            End If
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region

#Region "Growing Pic 4"
    Private Sub GrowTimerPicbox4_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox4.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox4.Width = PictureBox4.Width + Me.Width / 120
            PictureBox4.Height = PictureBox4.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox4.Enabled = False
            PictureBox4.Width = picbox4_StartWidth
            PictureBox4.Height = picbox4_StartHeight
            ticks = 0
            ' Same flow as box 1; box 4 reads slot 4, 13 or 22.
            If page.Text = "Page 1" Then
                filenumber = 4
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 13
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 22
                getpath()
            End If
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region

#Region "Growing Pic 5"
    Private Sub GrowTimerPicbox5_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox5.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox5.Width = PictureBox5.Width + Me.Width / 120
            PictureBox5.Height = PictureBox5.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox5.Enabled = False
            PictureBox5.Width = picbox5_StartWidth
            PictureBox5.Height = picbox5_StartHeight
            ticks = 0
            ' Same flow as box 1; box 5 reads slot 5, 14 or 23.
            If page.Text = "Page 1" Then
                filenumber = 5
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 14
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 23
                getpath()
            End If
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region

#Region "Growing Pic 6"
    Private Sub GrowTimerPicbox6_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox6.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox6.Width = PictureBox6.Width + Me.Width / 120
            PictureBox6.Height = PictureBox6.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox6.Enabled = False
            PictureBox6.Width = picbox6_StartWidth
            PictureBox6.Height = picbox6_StartHeight
            ticks = 0
            ' Same flow as box 1; box 6 reads slot 6, 15 or 24.
            If page.Text = "Page 1" Then
                filenumber = 6
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 15
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 24
                getpath()
            End If
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region
#Region "Growing Pic 7"
    Private Sub GrowTimerPicbox7_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox7.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox7.Width = PictureBox7.Width + Me.Width / 120
            PictureBox7.Height = PictureBox7.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox7.Enabled = False
            PictureBox7.Width = picbox7_StartWidth
            PictureBox7.Height = picbox7_StartHeight
            ticks = 0
            ' Same flow as box 1; box 7 reads slot 7, 16 or 25.
            If page.Text = "Page 1" Then
                filenumber = 7
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 16
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 25
                getpath()
            End If
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region

#Region "Growing Pic 8"
    Private Sub GrowTimerPicbox8_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox8.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox8.Width = PictureBox8.Width + Me.Width / 120
            PictureBox8.Height = PictureBox8.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox8.Enabled = False
            PictureBox8.Width = picbox8_StartWidth
            PictureBox8.Height = picbox8_StartHeight
            ticks = 0
            ' Same flow as box 1; box 8 reads slot 8, 17 or 26.
            If page.Text = "Page 1" Then
                filenumber = 8
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 17
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 26
                getpath()
            End If
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region

#Region "Growing Pic9"
    Private Sub GrowTimerPicbox9_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox9.Tick
        ticks = ticks + 1
        If ticks < 10 Then
            PictureBox9.Width = PictureBox9.Width + Me.Width / 120
            PictureBox9.Height = PictureBox9.Height + Me.Height / Me.Height
        Else
            GrowTimerPicbox9.Enabled = False
            PictureBox9.Width = picbox9_StartWidth
            PictureBox9.Height = picbox9_StartHeight
            ticks = 0
            ' Same flow as box 1; box 9 reads slot 9, 18 or 27.
            If page.Text = "Page 1" Then
                filenumber = 9
                getpath()
            ElseIf page.Text = "Page 2" Then
                filenumber = 18
                getpath()
            ElseIf page.Text = "Page 3" Then
                filenumber = 27
                getpath()
            End If
            emptyPics()
            home.useBGPic()
            Me.Hide()
        End If
    End Sub
#End Region


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Switches between pages 1 and 2 based on page.Text. Moving forward disables the folder
        ' list, since a new selection would rescan and rewrite the table while page 2 is showing.
        If page.Text = "Page 1" Then 'Moving to page 2
            ComboBoxFolders.Enabled = False
            clearPicboxes()
            ' emptyPics runs after clearPicboxes so that every Image is Nothing, which the fill
            ' methods need before they load a box.
            emptyPics()
            getPicSet2()
            Button1.Text = "<< Less"
        ElseIf page.Text = "Page 2" Then 'Moving to page 1
            ComboBoxFolders.Enabled = True
            morePanel.Visible = True
            clearPicboxes()
            emptyPics()
            ' fillPicboxes sets page.Text back to "Page 1", so the next click moves forward again.
            fillPicboxes()
            Button1.Text = "More >>"
        End If
    End Sub

    ''' <summary>
    ''' Same as fillPicboxes but for page 2: box n reads slot n+9, which covers slots 10 to 18.
    ''' </summary>
    Sub getPicSet2()
        page.Text = "Page 2"
        Me.Text = "Working."

        If IsNothing(Me.PictureBox1.Image) Then
            filenumber = 10
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox1.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox2.Image) Then
            filenumber = 11
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox2.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox3.Image) Then
            filenumber = 12
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox3.Image = myImage
            End If
        End If
        Me.Text = "Working..."
        If IsNothing(Me.PictureBox4.Image) Then
            filenumber = 13
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox4.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox5.Image) Then
            filenumber = 14
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox5.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox6.Image) Then
            filenumber = 15
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox6.Image = myImage
            End If
        End If
        Me.Text = "Working."
        If IsNothing(Me.PictureBox7.Image) Then
            filenumber = 16
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox7.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox8.Image) Then
            filenumber = 17
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox8.Image = myImage
            End If

        End If
        Me.Text = "Working..."
        If IsNothing(Me.PictureBox9.Image) Then
            filenumber = 18
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox9.Image = myImage
            End If
        End If
        Me.Text = "ValleMex"
    End Sub
    ''' <summary>
    ''' Page 3: box n reads slot n+18, which covers slots 19 to 27. No slot above 27 is read, so
    ''' entries after the 27th are never shown.
    ''' </summary>
    Sub getPicSet3()
        page.Text = "Page 3"
        Me.Text = "Working."

        If IsNothing(Me.PictureBox1.Image) Then
            filenumber = 19
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox1.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox2.Image) Then
            filenumber = 20
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox2.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox3.Image) Then
            filenumber = 21
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox3.Image = myImage
            End If
        End If
        Me.Text = "Working..."
        If IsNothing(Me.PictureBox4.Image) Then
            filenumber = 22
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox4.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox5.Image) Then
            filenumber = 23
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox5.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox6.Image) Then
            filenumber = 24
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox6.Image = myImage
            End If
        End If
        Me.Text = "Working."
        If IsNothing(Me.PictureBox7.Image) Then
            filenumber = 25
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox7.Image = myImage
            End If
        End If
        If IsNothing(Me.PictureBox8.Image) Then
            filenumber = 26
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox8.Image = myImage
            End If
        End If
        Me.Text = "Working..."
        If IsNothing(Me.PictureBox9.Image) Then
            filenumber = 27
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox9.Image = myImage
            End If
        End If
        Me.Text = "ValleMex"
    End Sub
    ''' <summary>
    ''' Loads only boxes 5 to 9 from slots 23 to 27 and leaves page.Text unchanged; boxes 1 to 4 are
    ''' not touched.
    ''' </summary>
    Sub getpicset3b()

        If IsNothing(Me.PictureBox5.Image) Then
            filenumber = 23
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox5.Image = myImage
            End If
        End If

        If IsNothing(Me.PictureBox6.Image) Then
            filenumber = 24
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox6.Image = myImage
            End If
        End If
        Me.Text = "Working."
        If IsNothing(Me.PictureBox7.Image) Then
            filenumber = 25
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox7.Image = myImage
            End If
        End If

        If IsNothing(Me.PictureBox8.Image) Then
            filenumber = 26
            getpath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox8.Image = myImage
            End If
        End If
        Me.Text = "Working..."

        If IsNothing(Me.PictureBox9.Image) Then
            filenumber = 27
            getPath()
            If IsNothing(bgPath) Then
            Else
                Dim myImage = New Bitmap(bgPath)
                PictureBox9.Image = myImage
            End If
        End If
        Me.Text = "ValleMex"
    End Sub
    ' --------------- Fix the picturebox images.
    Sub emptyPics()
        ' Sets every box's Image to Nothing, the state the fill methods check for before loading a
        ' box.
        Me.PictureBox1.Image = Nothing
        Me.PictureBox2.Image = Nothing
        Me.PictureBox3.Image = Nothing
        Me.PictureBox4.Image = Nothing
        Me.PictureBox5.Image = Nothing
        Me.PictureBox6.Image = Nothing
        Me.PictureBox7.Image = Nothing
        Me.PictureBox8.Image = Nothing
        Me.PictureBox9.Image = Nothing
    End Sub

    ''' <summary>
    ''' Returns to page 1 only when page 2 is showing, using the same steps as the backward branch
    ''' of Button1_Click.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If page.Text = "Page 2" Then
            ComboBoxFolders.Enabled = True
            morePanel.Visible = True
            clearPicboxes()
            emptyPics()

            fillPicboxes()
        End If
    End Sub

    ''' <summary>
    ''' Counts ticks of pausePicLoadTimer. Nothing here resets it.
    ''' </summary>
    Dim seconds As Integer = 0
    Private Sub pausePicLoadTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pausePicLoadTimer.Tick
        ' getpicset3b runs on the third tick, once seconds has reached 2, and the timer then stops
        ' itself. Because seconds keeps its value, restarting the timer later would run
        ' getpicset3b on its first tick.
        If seconds > 1 Then
            getpicset3b()
            pausePicLoadTimer.Enabled = False
        End If
        seconds += 1
    End Sub
End Class
