Partial Public Class home
    Inherits System.Windows.Forms.Form

    ' path to location where program exists
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    ' full path of the program file itself
    Dim strAppDir2 As String = System.IO.Path.GetFullPath(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    'pen objects to draw with
    Dim pentip As Integer = 1
    ''' <summary>
    ''' Widths are read from pentip once, when the form is built, so changing pentip later does not
    ''' resize these pens.
    ''' </summary>
    Dim penColor As Pen = New Pen(Color.Black, pentip)
    Dim penColor1 As Pen = New Pen(Color.Red, pentip)
    Dim penColor2 As Pen = New Pen(Color.Blue, pentip)
    Dim penColor3 As Pen = New Pen(Color.LightGreen, pentip)
    Dim penColor4 As Pen = New Pen(Color.Black, 2)
    Dim penColor5 As Pen = New Pen(Color.CadetBlue, 4)
    Dim penColorZoom As Pen = New Pen(Color.PowderBlue, 2)

    'records currentColor used for drawing
    Dim currentColor As Integer = 1

    'this value records whether mouse_down is initiated from drawing area or from a button or the menu strip
    Dim mouseOn As Integer = 1

    'brushes to write with
    Dim br As SolidBrush = New SolidBrush(Color.Black)
    Dim brwhite As SolidBrush = New SolidBrush(Color.Yellow)

    'object move variables (xmov and ymov)
    Dim xmov As Integer = 2
    Dim ymov As Integer = 2

    'this records whether start/stop button is pressed
    Dim buttonStatus As Integer = 0

    'default active tool
    Dim activeTool As String = "straight_line"

    'This variable is used in the comment box string
    Dim comment As String = "test"

    'resets the picture name to a default
    Dim picName As String = "untitled"

    'whether dbase is connected or not
    Dim dbaseStatus As Integer = 0

    'counts of the number of writes to screen and buffer image
    Dim writeCount As Integer = 1

    'name of next file to be saved
    Dim newPicName As String = picName & newPicNumber

    'number of next file to be saved

    'records previous color number [0-4] before eraser clicked
    Dim oldColor As Integer = 1

    'records whether the eraser was last being used
    Dim eraserUsedLast As Integer = 0

    'the location the form was last moved to
    Dim panel_ymov As Integer = -2
    Dim panel_xmov As Integer = -2

    'the buffer bitmap and graphics object used for writing
    Dim m_BufferBitmap As Bitmap = New Bitmap(Me.Width, Me.Height)
    ''' <summary>
    ''' This Graphics and g2 both draw into m_BufferBitmap, so what either draws lands in the same
    ''' pixels.
    ''' </summary>
    Dim m_BufferGraphics As Graphics = Graphics.FromImage(m_BufferBitmap)
    ''' <summary>
    ''' Draws straight onto the form rather than into the buffer, so its output is not kept when the
    ''' form repaints.
    ''' </summary>
    Dim formGraphics As Graphics = Me.CreateGraphics()

    'those use to Copy bitmap from drawing to preview window
    Dim m_BufferBitmap_copy As Bitmap = New Bitmap(m_BufferBitmap)

    'xpos ypos determine the starting position of mouse
    Dim xpos As Integer = 0
    Dim ypos As Integer = 0

    'Use for selecting the zoom area
    Dim selectingZoomArea As Integer = 0

    'The bitmap for the zoom
    Dim copy_m_BufferBitmap As Bitmap = New Bitmap(Me.Width, Me.Height)
    ''' <summary>
    ''' The zoom bitmap takes its size from the form the same way the main buffer does, at
    ''' construction.
    ''' </summary>
    Dim copy_m_BufferGraphics As Graphics = Graphics.FromImage(copy_m_BufferBitmap)

    'Identify the number of save file
    Dim zoomcounter As Integer = 0

    'record the zoomStatus
    Dim zoomStatus As Integer = 0

    'set background visible or not
    Dim backgroundVisible As Integer = 0

    'set zoomPromptStatus
    Dim zoomPromptStatus As Integer = 0

    'set newBg status
    Dim newBgStatus As Integer = 0

    Dim g2 As Graphics = Graphics.FromImage(m_BufferBitmap)

    'whether or not to replace the background selected every time, avoids much redraw if off.
    Dim replaceCurrentBG As Integer = 0

    ''' <summary>
    ''' Every field initializer above, including the bitmaps sized from Me.Width and Me.Height, runs
    ''' before InitializeComponent, so those sizes come from the form before the designer sets its
    ''' size.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so base cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub

End Class
