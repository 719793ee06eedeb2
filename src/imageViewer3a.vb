' Shows a page of nine thumbnails, for files numbered 19 to 27, in an image picker. Each picture
' box looks up its file's location in a local SQL Server CE database through getPath. getPath
' reads the shared filenumber and writes the path into imageViewer.bgPath, so callers must set
' filenumber just before each call. Clicking a thumbnail starts that box's timer, which grows the
' box for a few ticks. The timer then loads the chosen path, clears the thumbnails, hands control
' to the home form and hides this page.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging

Partial Public Class imageViewer3a
	Inherits System.Windows.Forms.Form

	Public Shared filename As String

	Public Shared filenumber As Integer = 0

	''' <summary>
	''' Evaluated once when the class is first used, by concatenating filename and filenumber. It
	''' does not follow later changes to either field.
	''' </summary>
	Public Shared totfile As String = ValleMex.imageViewer3a.filename & ValleMex.imageViewer3a.filenumber
	Private posOfDot As Integer
	Private extension As String
	Private extensionResult As Integer = 0

	'filepath and picbox paths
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

	'GrowTimer vars
	Dim ticks As Integer
	''' <summary>
	''' Sizes saved at load so each grow timer can put its box back to where it started.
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

	Private Sub imageViewer3a_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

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

		' The threshold of 18 matches this page's numbering, whose first slot is file number 19.
		If (imageViewer.numOfFiles > 18) Then
			morePanel.Visible = True
		End If

		fillPicboxes()

	End Sub

	Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

		If formTracker.frmhome Is Nothing Then
			' The form wasn't open. Open it.
			formTracker.frmhome = New home
		Else
			' The form is already open. Close it & reopen it.
			formTracker.frmhome.Close()
			formTracker.frmhome = New home

		End If
		formTracker.frmhome.Show()

	End Sub
	''' <summary>
	''' Loads only boxes whose Image is Nothing, so already-filled boxes keep their pictures. Box N
	''' gets file number 18 + N, for example PictureBox4 gets 22. After emptyPics the boxes are
	''' Nothing again and the next call reloads them. After clearPicboxes they hold the blank image,
	''' and this method skips them. The changing Me.Text values act as a progress indicator while
	''' the database is read.
	''' </summary>
	Public Sub fillPicboxes()

		Me.Text = "Working."
		If PictureBox1.Image Is Nothing Then
			' Must be set before getPath, which reads this shared field to choose the row.
			filenumber = 19
			getPath()
			' A Nothing path means no row matched this file number, so the box is left empty.
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox1.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		If PictureBox2.Image Is Nothing Then
			filenumber = 20
			getPath()
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox2.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		If PictureBox3.Image Is Nothing Then
			filenumber = 21
			getPath()
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox3.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		Me.Text = "Working..."

		If PictureBox4.Image Is Nothing Then
			filenumber = 22
			getPath()
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox4.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		If PictureBox5.Image Is Nothing Then
			filenumber = 23
			getPath()
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox5.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		If PictureBox6.Image Is Nothing Then
			filenumber = 24
			getPath()
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox6.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		Me.Text = "Working."

		If PictureBox7.Image Is Nothing Then
			filenumber = 25
			getPath()
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox7.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		If PictureBox8.Image Is Nothing Then
			filenumber = 26
			getPath()
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox8.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		Me.Text = "Working..."

		If PictureBox9.Image Is Nothing Then
			filenumber = 27
			getPath()
			If imageViewer.bgPath Is Nothing Then
			Else
				PictureBox9.Image = New Drawing.Bitmap(imageViewer.bgPath)
			End If
		End If

		Me.Text = "ValleMex"
	End Sub
	''' <summary>
	''' Looks up file_loc for the current filenumber and stores it in imageViewer.bgPath, a field of
	''' another class. Nothing is stored here in this class's own bgPath.
	''' </summary>
	Public Sub getPath()
		' Reset first so that when no row matches, callers see Nothing instead of the previous
		' lookup's path.
		imageViewer.bgPath = Nothing
		Dim mycon As New SqlCeConnection("Data Source=\My Documents\p_sketch_dbase.sdf")
		mycon.Open()
		Dim myCmd As SqlCeCommand = New SqlCeCommand("SELECT file_loc FROM imageviewer WHERE file_num = @filenum", mycon)
		' The number is bound as a string parameter rather than concatenated into the SQL text.
		myCmd.Parameters.AddWithValue("@filenum", CStr(filenumber))
		Dim myDataReader As SqlCeDataReader = myCmd.ExecuteReader
		' If several rows share a file number, each one overwrites the last, so the final row read
		' wins.
		While myDataReader.Read()
			Me.Text = "Working.."
			imageViewer.bgPath = myDataReader("file_loc")
		End While
		Me.Text = "ValleMex"
		myDataReader.Close()
		mycon.Close()

		' Trailing whitespace is trimmed so the stored location can be used directly as a file
		' path.
		If imageViewer.bgPath Is Nothing Then
		Else
			imageViewer.bgPath = imageViewer.bgPath.TrimEnd()
		End If
	End Sub
	''' <summary>
	''' Sets every box to the blank placeholder image. Those boxes are no longer Nothing, so
	''' fillPicboxes will not reload them.
	''' </summary>
	Public Sub clearPicboxes()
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

		' ticks is shared by all nine grow timers and is reset here so the animation starts from
		' zero.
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
	''' Runs on each timer interval. For ticks 1 through 9 the box widens by Me.Width / 120, rounded
	''' to an integer when assigned. For example, a 240-pixel-wide form grows the box by 2 pixels
	''' per tick, 18 pixels in all. On the tenth tick the timer stops and the original size is
	''' restored.
	''' </summary>
	Private Sub GrowTimerPicbox1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox1.Tick
		ticks = ticks + 1

		If ticks < 10 Then
			PictureBox1.Width = PictureBox1.Width + (Me.Width / 120)
			' Me.Height / Me.Height evaluates to 1, so the height grows by one pixel per tick.
			PictureBox1.Height = PictureBox1.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox1.Enabled = False
			PictureBox1.Width = picbox1_StartWidth
			PictureBox1.Height = picbox1_StartHeight
			ticks = 0

			' The file number matches the one fillPicboxes used for this box, so the selection
			' points at the picture shown.
			filenumber = 19
			' getPath runs before home.useBGPic, so imageViewer.bgPath already holds the chosen
			' file's location when the home form is called.
			getPath()
			' Clearing all nine images lets the next fillPicboxes call reload every box.
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If
	End Sub
	Private Sub GrowTimerPicbox2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox2.Tick

		ticks = ticks + 1

		If ticks < 10 Then
			PictureBox2.Width = PictureBox2.Width + (Me.Width / 120)
			PictureBox2.Height = PictureBox2.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox2.Enabled = False
			PictureBox2.Width = picbox2_StartWidth
			PictureBox2.Height = picbox2_StartHeight
			ticks = 0

			filenumber = 20
			getPath()
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If
	End Sub
	Private Sub GrowTimerPicbox3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox3.Tick

		ticks = ticks + 1

		If ticks < 10 Then
			PictureBox3.Width = PictureBox3.Width + (Me.Width / 120)
			PictureBox3.Height = PictureBox3.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox3.Enabled = False
			PictureBox3.Width = picbox3_StartWidth
			PictureBox3.Height = picbox3_StartHeight
			ticks = 0

			filenumber = 21
			getPath()
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If
	End Sub
	Private Sub GrowTimerPicbox4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox4.Tick

		ticks = ticks + 1
		If ticks < 10 Then
			PictureBox4.Width = PictureBox4.Width + (Me.Width / 120)
			PictureBox4.Height = PictureBox4.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox4.Enabled = False
			PictureBox4.Width = picbox4_StartWidth
			PictureBox4.Height = picbox4_StartHeight
			ticks = 0

			filenumber = 22
			getPath()
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If
	End Sub
	Private Sub GrowTimerPicbox5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox5.Tick
		ticks = ticks + 1

		If ticks < 10 Then
			PictureBox5.Width = PictureBox5.Width + (Me.Width / 120)
			PictureBox5.Height = PictureBox5.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox5.Enabled = False
			PictureBox5.Width = picbox5_StartWidth
			PictureBox5.Height = picbox5_StartHeight
			ticks = 0

			filenumber = 23
			getPath()
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If
	End Sub
	Private Sub GrowTimerPicbox6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox6.Tick
		ticks = ticks + 1

		If ticks < 10 Then
			PictureBox6.Width = PictureBox6.Width + (Me.Width / 120)
			PictureBox6.Height = PictureBox6.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox6.Enabled = False
			PictureBox6.Width = picbox6_StartWidth
			PictureBox6.Height = picbox6_StartHeight
			ticks = 0

			filenumber = 24
			getPath()
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If
	End Sub
	Private Sub GrowTimerPicbox7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox7.Tick
		ticks = ticks + 1

		If ticks < 10 Then
			PictureBox7.Width = PictureBox7.Width + (Me.Width / 120)
			PictureBox7.Height = PictureBox7.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox7.Enabled = False
			PictureBox7.Width = picbox7_StartWidth
			PictureBox7.Height = picbox7_StartHeight
			ticks = 0

			filenumber = 25
			getPath()
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If
	End Sub
	Private Sub GrowTimerPicbox8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox8.Tick
		ticks = ticks + 1

		If ticks < 10 Then
			PictureBox8.Width = PictureBox8.Width + (Me.Width / 120)
			PictureBox8.Height = PictureBox8.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox8.Enabled = False
			PictureBox8.Width = picbox8_StartWidth
			PictureBox8.Height = picbox8_StartHeight
			ticks = 0

			filenumber = 26
			getPath()
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If
	End Sub
	Private Sub GrowTimerPicbox9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrowTimerPicbox9.Tick
		ticks = ticks + 1

		If ticks < 10 Then
			PictureBox9.Width = PictureBox9.Width + (Me.Width / 120)
			PictureBox9.Height = PictureBox9.Height + (Me.Height / Me.Height)
		Else
			GrowTimerPicbox9.Enabled = False
			PictureBox9.Width = picbox9_StartWidth
			PictureBox9.Height = picbox9_StartHeight
			ticks = 0

			filenumber = 27
			getPath()
			emptyPics()
			home.useBGPic()
			Me.Hide()

		End If

	End Sub
	''' <summary>
	''' Replaces whatever imageViewer3a instance formTracker holds with a fresh one and shows it.
	''' This instance's images are then emptied and the form is hidden.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		' Check whether the form is open already.
		If formTracker.frmimageViewer3A Is Nothing Then
			' The form wasn't open. Open it.
			formTracker.frmimageViewer3A = New imageViewer3a
		Else
			' The form is already open. Close it & reopen it.
			formTracker.frmimageViewer3A.Close()
			formTracker.frmimageViewer3A = New imageViewer3a

		End If
		' Show the form, either brand new or reopened.
		formTracker.frmimageViewer3A.Show()
		emptyPics()
		Me.Hide()

	End Sub

	Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
		If formTracker.frmhome Is Nothing Then
			' The form wasn't open. Open it.
			formTracker.frmhome = New home
		Else
			' The form is already open. Close it & reopen it.
			formTracker.frmhome.Close()
			formTracker.frmhome = New home

		End If
		formTracker.frmhome.Show()

	End Sub

	''' <summary>
	''' Opens a fresh imageViewer2 through formTracker. This form is closed rather than hidden,
	''' unlike Button1.
	''' </summary>
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

		If formTracker.frmimageViewer2 Is Nothing Then
			' The form wasn't open. Open it.
			formTracker.frmimageViewer2 = New imageViewer2
		Else
			' The form is already open. Close it & reopen it.
			formTracker.frmimageViewer2.Close()
			formTracker.frmimageViewer2 = New imageViewer2

		End If
		' Show the form, either brand new or reopened.
		formTracker.frmimageViewer2.Show()
		emptyPics()
		Me.Close()

	End Sub
	''' <summary>
	''' Sets all nine images to Nothing, the state fillPicboxes treats as "needs loading".
	''' </summary>
	Public Sub emptyPics()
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
	''' Like the other home menu handlers, this closes any tracked home form and shows a newly
	''' created one, so home always starts from a fresh instance.
	''' </summary>
	Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		If formTracker.frmhome Is Nothing Then
			' The form wasn't open. Open it.
			formTracker.frmhome = New home
		Else
			' The form is already open. Close it & reopen it.
			formTracker.frmhome.Close()
			formTracker.frmhome = New home

		End If
		formTracker.frmhome.Show()

	End Sub
End Class
