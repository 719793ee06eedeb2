' Declares the controls and private state of the home form, a Windows Forms form whose code is
' split across partial class files. Control fields are declared WithEvents, so handlers in any
' part of the class can bind to them with Handles clauses; each help panel and the import panel is
' declared beside a Timer of matching name. The other fields hold drawing, zoom, selection and
' panel-position values plus SQL Server Compact database objects, shared by every method because
' they live at class level. No field here has an initialiser, so each starts at 0, False or
' Nothing until another part of the class assigns it.
Imports System.Data.SqlServerCe
Imports System.IO.IsolatedStorage
Imports System.Drawing
Imports System.Drawing.Imaging
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class home
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to the menu's own events; menu
    ''' events are reachable only through the MenuItem fields below.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents helpShapePanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The Shape, Pencil, Undo, Color, Faqs and About help panels and ImportPanel are each declared
    ''' beside a Timer of the same stem, but the declarations alone do not link a timer to its
    ''' panel.
    ''' </summary>
    Friend WithEvents helpShapeTimer As System.Windows.Forms.Timer
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents helpPencilPanel As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents helpPencilTimer As System.Windows.Forms.Timer
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents helpUndoPanel As System.Windows.Forms.Panel
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents helpUndoTimer As System.Windows.Forms.Timer
    Friend WithEvents helpColorPanel As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents helpColorTimer As System.Windows.Forms.Timer
    Friend WithEvents helpFaqsPanel As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents helpFaqsTimer As System.Windows.Forms.Timer
    Friend WithEvents helpAboutPanel As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents helpAboutTimer As System.Windows.Forms.Timer
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents ImportPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' If these two radio buttons share a container, Windows Forms keeps at most one of them
    ''' checked at a time.
    ''' </summary>
    Friend WithEvents file_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents thumb_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents ImportTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' TrialTimer is the only Timer here with no panel of the same stem.
    ''' </summary>
    Friend WithEvents TrialTimer As System.Windows.Forms.Timer

#Region "Variable Declarations"


    ''' <summary>
    ''' Holds the two end points (x1, y1) and (x2, y2) as four separate Integers, so a caller must
    ''' update all four together to keep the points consistent.
    ''' </summary>
    Private line1_x1 As Integer
    Private line1_y1 As Integer
    Private line1_x2 As Integer
    Private line1_y2 As Integer



    ''' <summary>
    ''' Starts at 0 like the other position fields until it is assigned.
    ''' </summary>
    Private startColorBarYpos As Integer

    'Database Objects
    Private cn As SqlCeConnection
    ''' <summary>
    ''' Kept at class level rather than as locals, so the connection, command and reader outlive a
    ''' single method call; whichever method opens them must close or dispose them, since nothing
    ''' here does.
    ''' </summary>
    Private cmd As SqlCeCommand
    Private dtr As SqlCeDataReader

    ''' <summary>
    ''' One As clause applies to every name in a list, so mouseXpos and mouseYpos below are both
    ''' Integer.
    ''' </summary>
    Private SQL As String
    Private mouseXpos, mouseYpos As Integer

    ''' <summary>
    ''' Starts at 0, so any tool-selection logic sees tool 0 until a value is assigned.
    ''' </summary>
    Private activeToolNumber As Integer

    Private newPicNumber As Integer

    Private shapeLineId As Integer


    ''' <summary>
    ''' Each of these fields holds one position value per panel: _ypos names a vertical value and
    ''' _xpos a horizontal one, and all read 0 before they are set.
    ''' </summary>
    Private helpShapePanel_start_ypos As Integer
    Private helpPencilPanel_start_ypos As Integer

    Private helpUndoPanel_start_ypos As Integer
    Private helpColorPanel_start_ypos As Integer
    Private helpFaqsPanel_start_ypos As Integer
    Private helpAboutPanel_start_ypos As Integer
    Private helpRenderPanel_start_ypos As Integer
    Private helpSaveAsPanel_start_ypos As Integer

    Private undoPanel_start_ypos As Integer
    Private erasepicpanel_start_ypos As Integer
    Private loadPicPanel_start_ypos As Integer
    Private savePanel_start_xpos As Integer
    Private normalViewPanel_start_xpos As Integer
    Private ImportPanel_start_xpos As Integer


    Private row As Integer

    Private m_Drawing As Boolean ' True while drawing in Image Object

    ''' <summary>
    ''' Height and width of the buffer are kept as plain Integers apart from any bitmap object, so
    ''' they must be updated whenever that bitmap is replaced.
    ''' </summary>
    Private m_BufferBitmap_height As Integer
    Private m_BufferBitmap_width As Integer


    ''' <summary>
    ''' Decimal while the zoom sizes and offsets below are Integer, so a product such as 5 * 0.5D =
    ''' 2.5 converted back with CInt or implicitly rounds half to even: 2.5 becomes 2 and 7 * 0.5D =
    ''' 3.5 becomes 4. Dividing by this field before it is set raises DivideByZeroException, because
    ''' Decimal division by zero does not return infinity.
    ''' </summary>
    Private zoomFactor As Decimal


    Private zoomXmov As Integer
    Private zoomYmov As Integer

    Private zoomWidth As Integer
    Private zoomHeight As Integer

    ''' <summary>
    ''' Nothing until assigned, so String.IsNullOrEmpty treats an unset and an empty name alike.
    ''' </summary>
    Private importFileName As String

    ''' <summary>
    ''' These old values form a separate set from the zoom and selection values, so restoring a
    ''' position means copying all four back.
    ''' </summary>
    Private oldXpos As Integer
    Private oldYpos As Integer
    Private oldHeight As Integer
    Private oldWidth As Integer

    Private bgPicFile As String

    ''' <summary>
    ''' Decimal, unlike the Integer selection fields below, so fractional widths survive until they
    ''' are converted.
    ''' </summary>
    Private rectWidth As Decimal
    Private rectHeight As Decimal

    Private zoomXpos As Integer
    Private zoomYpos As Integer

    Private realXposOfSelectedArea As Integer
    Private realYposOfSelectedArea As Integer

    ''' <summary>
    ''' Two corner points of an area as four Integers; nothing here enforces x1 &lt;= x2 or y1 &lt;=
    ''' y2, so a width derived as x2 - x1 is negative when the corners are reversed, e.g. x1 = 40,
    ''' x2 = 10 gives -30.
    ''' </summary>
    Private realXpos1 As Integer
    Private realYpos1 As Integer
    Private realXpos2 As Integer
    Private realYpos2 As Integer

    Private widthOfSelectedArea As Integer
    Private heightOfSelectedArea As Integer

    ''' <summary>
    ''' Integer factors cannot hold fractions, unlike zoomFactor above.
    ''' </summary>
    Private zoomXFactor As Integer
    Private zoomYFactor As Integer

    Private offset As Integer

    ''' <summary>
    ''' Starts at 0; incrementing it past Integer.MaxValue raises OverflowException under Visual
    ''' Basic's default overflow checking.
    ''' </summary>
    Private seconds As Integer

#End Region

End Class
