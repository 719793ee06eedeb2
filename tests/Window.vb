Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Drives the program's windows the way a person does: clicks, drags, menus, and the answers to
''' its message boxes and file dialog. Each test runs on a thread of its own, as the program's one
''' window thread, and reads what the program leaves: rows, the drawing buffer, files.
''' </summary>
Public Module Window
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The text of every message box shown, in order.</summary>
    Public ReadOnly Notices As New List(Of String)
    ''' <summary>The button to press in the next message boxes; OK once they run out.</summary>
    Public ReadOnly Answers As New Queue(Of String)
    ''' <summary>The file to choose in the next file dialog.</summary>
    Public FileToOpen As String

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim onError As ThreadExceptionEventHandler = Sub(sender, e) failure = If(failure, e.Exception)
        Dim ui As New Thread(
            Sub()
                Notices.Clear()
                Answers.Clear()
                AddHandler Application.ThreadException, onError
                Dim answerer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler answerer.Tick, AddressOf Answer
                answerer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = If(failure, ex)
                End Try
                answerer.Dispose()
                For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    open.Dispose()
                Next
                For Each tracked As FieldInfo In GetType(ValleMex.home).Assembly.GetType("ValleMex.formTracker").GetFields(Any)
                    tracked.SetValue(Nothing, Nothing)
                Next
                RemoveHandler Application.ThreadException, onError
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If open.GetType().Name = "MessageBoxForm" AndAlso open.Visible Then
                Notices.Add(Value(open, "msgbox_text"))
                Dim wanted As String = If(Answers.Count > 0, Answers.Dequeue(), "OK")
                For Each choice As Button In open.Controls.OfType(Of Button)()
                    If choice.Text = wanted Then choice.PerformClick()
                Next
            ElseIf open.GetType().Name = "DialogForm" AndAlso open.Visible Then
                Dim dialog As Object = Value(open, "owner")
                Value(dialog, "fileNameComboBox").Text = FileToOpen
                Value(dialog, "openSaveButton").PerformClick()
            End If
        Next
    End Sub

    ''' <summary>The main window as Main makes it, My.Forms.home, shown behind the trial notice.</summary>
    Public Function Home() As Form
        Dim main As Form = DefaultHome()
        main.Show()
        WaitFor(Function() Notices.Count > 0)
        Pump()
        Return main
    End Function

    Public Function DefaultHome() As Form
        Dim project As Type = GetType(ValleMex.home).Assembly.GetType("ValleMex.My.MyProject")
        Return Value(project.GetProperty("Forms", Any).GetValue(Nothing), "home")
    End Function

    ''' <summary>A form member: a control, a menu item, a timer or a field, by its name.</summary>
    Public Function Value(ByVal owner As Object, ByVal name As String) As Object
        Dim type As Type = owner.GetType()
        While type IsNot Nothing
            Dim p As PropertyInfo = type.GetProperty(name, Any Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(owner)
            Dim f As FieldInfo = type.GetField(name, Any Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(owner)
            type = type.BaseType
        End While
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function

    Public Function Tracked(ByVal name As String) As Form
        Return GetType(ValleMex.home).Assembly.GetType("ValleMex.formTracker").GetField(name, Any).GetValue(Nothing)
    End Function

    Public Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    Public Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(20)
        While Not done() AndAlso Date.Now < until
            Pump(20)
        End While
        Assert.True(done(), "waited 20 s in vain")
    End Sub

    ''' <summary>A tap on a control, as the window passes it on.</summary>
    Public Sub Tap(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Any).Invoke(control, {EventArgs.Empty})
        Pump(50)
    End Sub

    Public Sub Tap(ByVal owner As Form, ByVal name As String)
        Tap(DirectCast(Value(owner, name), Control))
    End Sub

    Public Sub Menu(ByVal owner As Form, ByVal text As String)
        Dim items As New Stack(Of MenuItem)(owner.Menu.MenuItems.Cast(Of MenuItem)())
        While items.Count > 0
            Dim item As MenuItem = items.Pop()
            If item.Text = text Then
                item.PerformClick()
                Pump(50)
                Return
            End If
            For Each child As MenuItem In item.MenuItems
                items.Push(child)
            Next
        End While
        Throw New ArgumentException(text)
    End Sub

    ''' <summary>A press at the first point, moves in four steps, and a release at the last.</summary>
    Public Sub Drag(ByVal owner As Form, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(owner, "OnMouseDown", x1, y1)
        For i As Integer = 1 To 4
            Mouse(owner, "OnMouseMove", x1 + (x2 - x1) * i \ 4, y1 + (y2 - y1) * i \ 4)
        Next
        Mouse(owner, "OnMouseUp", x2, y2)
        Pump(50)
    End Sub

    Private Sub Mouse(ByVal owner As Form, ByVal handler As String, ByVal x As Integer, ByVal y As Integer)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        GetType(Control).GetMethod(handler, Any).Invoke(owner, {e})
    End Sub

    Public Function Pixel(ByVal main As Form, ByVal x As Integer, ByVal y As Integer) As Color
        Return DirectCast(Value(main, "m_BufferBitmap"), Bitmap).GetPixel(x, y)
    End Function

    Public Function Near(ByVal expected As Color, ByVal seen As Color) As Boolean
        Return Math.Abs(CInt(expected.R) - seen.R) < 24 AndAlso Math.Abs(CInt(expected.G) - seen.G) < 24 AndAlso Math.Abs(CInt(expected.B) - seen.B) < 24
    End Function

    ''' <summary>Rows of a table, each as its columns joined by "|", trailing spaces dropped.</summary>
    Public Function Rows(ByVal database As String, ByVal sql As String, ByVal name As String, ParamArray columns() As String) As List(Of String)
        Dim conn As New SqlCeConnection("Data Source=\My Documents\" & database & ".sdf")
        conn.Open()
        Dim command As New SqlCeCommand(sql, conn)
        command.Parameters.AddWithValue("@name", name)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        Dim found As New List(Of String)
        While reader.Read()
            found.Add(String.Join("|", columns.Select(Function(c) CStr(reader(c)).TrimEnd())))
        End While
        reader.Close()
        conn.Close()
        Return found
    End Function

    ''' <summary>The strokes of the window's current picture: x1|y1|x2|y2|current_color|pen_tip|shape_type.</summary>
    Public Function Shapes(ByVal main As Form) As List(Of String)
        Return Rows("p_sketch_dbase", "SELECT * FROM shape WHERE pic_name = @name ORDER BY line_id", Value(main, "newPicName"), "x1", "y1", "x2", "y2", "current_color", "pen_tip", "shape_type")
    End Function

    ''' <summary>A photo of one colour in a folder of \My Documents.</summary>
    Public Function Photo(ByVal folder As String, ByVal name As String, ByVal colour As Color) As String
        Directory.CreateDirectory("/My Documents/" & folder)
        Dim path As String = "/My Documents/" & folder & "/" & name
        Using picture As New Bitmap(40, 30)
            Graphics.FromImage(picture).Clear(colour)
            picture.Save(path, If(name.ToLower().EndsWith(".bmp"), Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Jpeg))
        End Using
        Return path
    End Function
End Module
