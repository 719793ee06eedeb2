Imports System.IO

''' <summary>
''' The xUnit Collection attribute puts these tests in the "Windows" collection, so they never run
''' in parallel with other tests in that collection, which matters since each one drives a live form
''' and a shared database.
''' </summary>
<Collection("Windows")>
Public Class DrawingTests
    ''' <summary>
    ''' Reads the Visible flag of the named member; panels are checked with this both straight after
    ''' opening and, through WaitFor, until a closing animation hides them.
    ''' </summary>
    Private Shared Function Shown(ByVal main As Form, ByVal name As String) As Boolean
        Return DirectCast(Value(main, name), Control).Visible
    End Function

    <Fact>
    Public Sub EachToolDrawsAndStoresItsShape()
        Run(Sub()
                Dim main As Form = Home()
                Dim tools As String() = {"straight_line", "rectangle", "filledRect", "circle", "filledCircle"}
                ' The line keeps both end points, but the four box shapes store origin and size:
                ' the drag from (60, 60) to (140, 120) gives 60|60|80|60, that is 80 wide and 60
                ' high.
                Dim rows As String() = {"60|60|140|120|1|1|1", "60|60|80|60|1|1|2", "60|60|80|60|1|1|3", "60|60|80|60|1|1|4", "60|60|80|60|1|1|5"}
                ' A point on each shape, and one inside it that only the filled shapes cover.
                Dim onShape As Point() = {New Point(100, 90), New Point(60, 90), New Point(70, 70), New Point(60, 90), New Point(100, 90)}
                ' "New" starts each tool on an empty picture, so each pass expects exactly one
                ' stored row.
                For i As Integer = 0 To tools.Length - 1
                    Menu(main, "New")
                    Tap(main, tools(i))
                    Drag(main, 60, 60, 140, 120)
                    Assert.Equal({rows(i)}, Shapes(main))
                    Assert.Equal(Color.Black.ToArgb(), Pixel(main, onShape(i).X, onShape(i).Y).ToArgb())
                    ' Point (100, 85) lies inside the box and off every outline, so it turns black
                    ' only for index 2 (filled rectangle) and index 4 (filled circle).
                    Assert.Equal(If(i = 2 Or i = 4, Color.Black, Color.White).ToArgb(), Pixel(main, 100, 85).ToArgb())
                Next
                Menu(main, "New")
                Tap(main, "curved_line")
                Drag(main, 60, 60, 140, 120)
                ' The curved line drag is stored as four equal segments: 80 across and 60 down
                ' split into steps of 20 by 15, each row using tool 6.
                Assert.Equal({"60|60|80|75|1|1|6", "80|75|100|90|1|1|6", "100|90|120|105|1|1|6", "120|105|140|120|1|1|6"}, Shapes(main))
                Assert.Equal(Color.Black.ToArgb(), Pixel(main, 100, 90).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub ColoursAndPenWidthsGoToLaterStrokes()
        Run(Sub()
                Dim main As Form = Home()
                ' The colour bar slides: the first PictureBox1 tap moves it more than 200 up and
                ' the second moves it back below where it began, each waiting for colorBarTimer to
                ' stop.
                Dim bar As Control = Value(main, "colorBar")
                Dim start As Integer = bar.Top
                Tap(main, "PictureBox1")
                WaitFor(Function() Not Value(main, "colorBarTimer").Enabled)
                Assert.True(bar.Top < start - 200)
                Tap(main, "PictureBox1")
                WaitFor(Function() Not Value(main, "colorBarTimer").Enabled)
                Assert.True(bar.Top > start)
                ' The button order fixes the colour index, so button i stores colour i + 1; some
                ' names differ from the drawn colour, as green draws LightGreen and tan draws
                ' Orange.
                Dim buttons As String() = {"black", "blue", "green", "red", "white", "tan", "brown", "purple", "pink", "yellow", "grey", "aqua", "fuchsia", "navy", "olive", "teal"}
                Dim colours As Color() = {Color.Black, Color.Blue, Color.LightGreen, Color.Red, Color.White, Color.Orange, Color.Brown, Color.Purple, Color.Pink, Color.Yellow, Color.Gray, Color.Aqua, Color.Fuchsia, Color.Navy, Color.Olive, Color.Teal}
                For i As Integer = 0 To 15
                    Tap(main, buttons(i))
                    Drag(main, 50, 40 + i * 10, 150, 40 + i * 10)
                    Assert.Equal("50|" & (40 + i * 10) & "|150|" & (40 + i * 10) & "|" & (i + 1) & "|1|1", Shapes(main).Last())
                    Assert.Equal(colours(i).ToArgb(), Pixel(main, 100, 40 + i * 10).ToArgb())
                Next
                ' Red is colour 4, so every width stroke below is expected to end in |4|width|1.
                Tap(main, "red")
                Dim widths As String() = {"ruler1", "ruler2", "ruler3"}
                ' The three rulers give pen widths 1, 4 and 10.
                Dim tips As Integer() = {1, 4, 10}
                For i As Integer = 0 To 2
                    Dim before As Integer = bar.Top
                    Tap(main, widths(i))
                    ' Only the first width tap is checked for the activeColorBarTimer slide, which
                    ' leaves the bar higher than before.
                    If i = 0 Then
                        Assert.True(Value(main, "activeColorBarTimer").Enabled)
                        WaitFor(Function() Not Value(main, "activeColorBarTimer").Enabled)
                        Assert.True(bar.Top < before)
                    End If
                    Drag(main, 50, 200 + i * 20, 150, 200 + i * 20)
                    Assert.EndsWith("|4|" & tips(i) & "|1", Shapes(main).Last())
                    ' Half the width off the line is still red for the wider pens only.
                    Assert.Equal(i > 0, Pixel(main, 100, 201 + i * 20).ToArgb() = Color.Red.ToArgb())
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub MiniEraserDrawsWhiteTenWide()
        Run(Sub()
                Dim main As Form = Home()
                Tap(main, "ruler3")
                ' A 10 wide black line is drawn first so the eraser has something to clear.
                Drag(main, 50, 100, 150, 100)
                Tap(main, "eraser_mini")
                Drag(main, 100, 60, 100, 140)
                Dim rows As List(Of String) = Shapes(main)
                ' One line row plus four eraser segments from the vertical drag 60 to 140 make
                ' five; rows(2) is the second segment, y 80 to 100.
                Assert.Equal(5, rows.Count)
                Assert.Equal("100|80|100|100|5|10|6", rows(2))
                ' Two pixels right of the eraser path lies within its 10 width and is white, while
                ' ten pixels right lies outside it and is still black.
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 102, 100).ToArgb())
                Assert.Equal(Color.Black.ToArgb(), Pixel(main, 110, 100).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub UndoOnceAndUndoManyRemoveTheLastStrokes()
        Run(Sub()
                Dim main As Form = Home()
                ' Eight lines at y 40, 60, ... 180, one stroke each.
                For y As Integer = 40 To 180 Step 20
                    Drag(main, 50, y, 150, y)
                Next
                ' The toolbar undo and the "Undo Once" menu each remove only the latest stroke: 8
                ' becomes 7, then 6.
                Tap(main, "undo_btn")
                Assert.Equal(7, Shapes(main).Count)
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 100, 180).ToArgb())
                Assert.Equal(Color.Black.ToArgb(), Pixel(main, 100, 160).ToArgb())
                Menu(main, "Undo Once")
                Assert.Equal(6, Shapes(main).Count)
                ' Both closers shut the Undo Many panel without removing anything, so the count
                ' stays 6.
                For Each closer As String In {"Button10", "Button11"}
                    Menu(main, "Undo Many")
                    Assert.True(Shown(main, "undoPanel"))
                    WaitFor(Function() Not Value(main, "undoPanelTimer").Enabled)
                    Tap(main, closer)
                    WaitFor(Function() Not Shown(main, "undoPanel"))
                Next
                Assert.Equal(6, Shapes(main).Count)
                Tap(main, "undoMany")
                WaitFor(Function() Not Value(main, "undoPanelTimer").Enabled)
                ' The count box opens at 5 and steps by 5, so one up gives 10 and one down returns
                ' to 5.
                Assert.Equal(5D, Value(main, "undoNumericUpDown").Value)
                Value(main, "undoNumericUpDown").UpButton()
                Assert.Equal(10D, Value(main, "undoNumericUpDown").Value)
                Value(main, "undoNumericUpDown").DownButton()
                ' Applying 5 to the 6 remaining strokes leaves only the first, at y 40, so y 60
                ' reads white again.
                Tap(main, "Button9")
                Assert.Equal({"50|40|150|40|1|1|1"}, Shapes(main))
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 100, 60).ToArgb())
                WaitFor(Function() Not Shown(main, "undoPanel"))
            End Sub)
    End Sub

    <Fact>
    Public Sub UndoOnAPictureWithNoStrokesLeavesOtherPicturesAlone()
        Run(Sub()
                Dim main As Form = Home()
                Drag(main, 50, 100, 150, 100)
                Dim first As String = Value(main, "newPicName")
                Menu(main, "New")
                Tap(main, "undo_btn")
                Menu(main, "Undo Once")
                Assert.Empty(Shapes(main))
                ' The first picture's single stroke is looked up in the database by its name and
                ' must still be there.
                Assert.Single(Rows("p_sketch_dbase", "SELECT line_id FROM shape WHERE pic_name = @name", first, "line_id"))
            End Sub)
    End Sub

    <Fact>
    Public Sub EraserPanelErasesThePictureOnlyOnYes()
        Run(Sub()
                Dim main As Form = Home()
                Drag(main, 50, 100, 150, 100)
                Dim name As String = Value(main, "newPicName")
                ' "No" and "Cancel" both leave the stroke in place; only the last answer, "Yes",
                ' erases.
                For Each answer As String In {"noButton", "cancelEraseButton", "yesButton"}
                    Tap(main, "eraser")
                    Assert.True(Shown(main, "erasePicPanel"))
                    WaitFor(Function() Not Value(main, "erasePicPanelTimer").Enabled)
                    Assert.Single(Shapes(main))
                    Tap(main, answer)
                    WaitFor(Function() Not Shown(main, "erasePicPanel"))
                Next
                Assert.Empty(Shapes(main))
                ' A yes also removes the picture's row from the pictures table, not just its
                ' strokes.
                Assert.Empty(Rows("p_sketch_dbase", "SELECT pic_id FROM pictures WHERE pic_name = @name", name, "pic_id"))
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 100, 100).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub NewSaveAsAndLoadADrawing()
        Run(Sub()
                Dim main As Form = Home()
                Tap(main, "ruler3")
                Drag(main, 50, 100, 150, 100)
                ' Tick-based names keep each run's saved pictures and image files apart from
                ' earlier runs.
                Dim stamp As String = Date.Now.Ticks.ToString()
                Dim formats As String() = {"bmp", "jpeg", "gif"}
                ' Each Save As renames the current picture, so the next pass starts from the name
                ' just saved.
                For Each format As String In formats
                    Dim old As String = Value(main, "newPicName")
                    Menu(main, "Save As")
                    Assert.True(Shown(main, "savePanel"))
                    Value(main, "saveAsTextBox").Text = format & stamp
                    Tap(main, format & "_RadioButton")
                    Tap(main, "Button1")
                    WaitFor(Function() Not Shown(main, "savePanel"))
                    ' Saving under a new name replaces the old picture row instead of adding a
                    ' second one, while its strokes stay the same.
                    Assert.Empty(Rows("p_sketch_dbase", "SELECT pic_id FROM pictures WHERE pic_name = @name", old, "pic_id"))
                    Assert.Single(Rows("p_sketch_dbase", "SELECT pic_id FROM pictures WHERE pic_name = @name", format & stamp, "pic_id"))
                    Assert.Equal({"50|100|150|100|1|10|1"}, Shapes(main))
                    Using saved As New Bitmap(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images", format & stamp & "." & format))
                        ' The saved file is compared with Near rather than exactly, as JPEG
                        ' compression can shift the colour.
                        Assert.True(Near(Color.Black, saved.GetPixel(100, 100)))
                    End Using
                Next
                Assert.StartsWith("Your picture has been saved", Notices.Last())
                Menu(main, "New")
                ' A new picture gets a name of "untitled" followed by digits.
                Assert.Matches("^untitled\d+$", Value(main, "newPicName"))
                Assert.Empty(Shapes(main))
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 100, 100).ToArgb())
                Menu(main, "Load A Drawing")
                Dim boards As ComboBox = Value(main, "ComboBoxBoards")
                ' List items are compared after TrimEnd, so trailing padding on a stored name does
                ' not stop a match.
                Assert.Contains("gif" & stamp, boards.Items.Cast(Of String)().Select(Function(item) item.TrimEnd()))
                ' Choosing an item is enough to load it; the load panel then closes without
                ' another tap.
                boards.SelectedItem = boards.Items.Cast(Of String)().First(Function(item) item.TrimEnd() = "gif" & stamp)
                WaitFor(Function() Not Shown(main, "loadPicPanel"))
                Assert.Equal("gif" & stamp, Value(main, "newPicName").TrimEnd())
                Assert.Equal(Color.Black.ToArgb(), Pixel(main, 100, 100).ToArgb())
                Menu(main, "Load A Drawing")
                Assert.True(Shown(main, "loadPicPanel"))
                Tap(main, "cancelBtn")
                WaitFor(Function() Not Shown(main, "loadPicPanel"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWithoutANameOnlyAsksForOne()
        Run(Sub()
                Dim main As Form = Home()
                Drag(main, 50, 100, 150, 100)
                Dim name As String = Value(main, "newPicName")
                Menu(main, "Save As")
                Tap(main, "Button1")
                Pump()
                Assert.Equal("Please enter a name for this image.", Notices.Last())
                Assert.Equal(name, Value(main, "newPicName"))
                Assert.Single(Shapes(main))
                Assert.True(Shown(main, "savePanel"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ZoomFillsTheCanvasAndStoresStrokesInPictureCoordinates()
        Run(Sub()
                Dim main As Form = Home()
                Tap(main, "ruler2")
                Drag(main, 60, 100, 160, 100)
                ' This line at y 31 lies just under the tool bar, and the zoomed view must hide
                ' it.
                Drag(main, 60, 31, 160, 31)
                Menu(main, "Zoom In")
                ' A click selects no area; the selection goes on.
                Drag(main, 90, 80, 90, 80)
                Assert.False(Shown(main, "normalViewPanel"))
                Drag(main, 90, 80, 130, 120)
                Assert.True(Shown(main, "normalViewPanel"))
                ' The zoomed view covers the canvas from its top, below the tool bar.
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 100, 30).ToArgb())
                ' The 40 x 40 area from (90, 80) fills the canvas, so the 4 wide line through
                ' y 100 becomes a band some 30 high across it.
                For Each y As Integer In {180, 188, 196}
                    Assert.True(Near(Color.Black, Pixel(main, 60, y)))
                    Assert.True(Near(Color.Black, Pixel(main, 200, y)))
                Next
                ' (100, 100) is above the magnified band, so it is white even though the unzoomed
                ' line ran through it.
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 100, 100).ToArgb())
                Tap(main, "straight_line")
                Drag(main, 50, 150, 200, 150)
                Tap(main, "rectangle")
                Drag(main, 60, 120, 120, 184)
                ' Strokes made while zoomed are stored in picture coordinates: the 150 wide screen
                ' line spans 25 picture pixels and the 64 high rectangle is 8 high, so each axis
                ' is scaled by its own factor.
                Assert.Equal({"60|100|160|100|1|4|1", "60|31|160|31|1|4|1", "93|94|118|94|1|4|1", "95|90|10|8|1|4|2"}, Shapes(main))
                Tap(main, "normalViewButton")
                WaitFor(Function() Not Shown(main, "normalViewPanel"))
                ' After returning to normal view, the original line and the zoomed-in line both
                ' show at picture scale, and the band from the zoom is gone.
                Assert.Equal(Color.Black.ToArgb(), Pixel(main, 70, 100).ToArgb())
                Assert.Equal(Color.Black.ToArgb(), Pixel(main, 105, 94).ToArgb())
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 60, 188).ToArgb())
                ' The magnifier button leads to the same zoom as the menu, and the "Normal View"
                ' menu leaves it as the button does.
                Tap(main, "zoomGlass")
                Drag(main, 90, 80, 130, 120)
                Assert.True(Near(Color.Black, Pixel(main, 60, 188)))
                WaitFor(Function() Not Value(main, "normalViewTimer").Enabled)
                Menu(main, "Normal View")
                WaitFor(Function() Not Shown(main, "normalViewPanel"))
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 60, 188).ToArgb())
                ' A wide, low area: the line through its middle is drawn across the middle.
                Tap(main, "zoomGlass")
                Drag(main, 90, 90, 130, 110)
                ' The canvas runs from y 30 to the form's height, so its middle is their average.
                Dim middle As Integer = (30 + main.Height) \ 2
                Assert.True(Near(Color.Black, Pixel(main, 100, middle)))
                ' With a 40 by 20 area the black band is thin, so a point a quarter of the height
                ' above the middle stays white.
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 250, middle - main.Height \ 4).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub RenderStyleAndHelpPanelsDisableTheToolsWhileOpen()
        Run(Sub()
                Dim main As Form = Home()
                Dim ruler As Control = Value(main, "ruler1")
                ' Each menu, its panel and its closing button share an index across these three
                ' arrays.
                Dim menus As String() = {"Render Style", "Selecting A Shape", "Selecting A Pencil", "Selecting A Color", "Erase and Undo ", "Frequently Asked Questions", "About ValleMex", "Saving Your Pictures"}
                Dim panels As String() = {"helpRenderPanel", "helpShapePanel", "helpPencilPanel", "helpColorPanel", "helpUndoPanel", "helpFaqsPanel", "helpAboutPanel", "helpSaveAsPanel"}
                Dim closers As String() = {"Button12", "Button3", "Button4", "Button6", "Button5", "Button7", "Button8", "Button13"}
                For i As Integer = 0 To menus.Length - 1
                    Menu(main, menus(i))
                    Assert.True(Shown(main, panels(i)))
                    ' While any of these panels is open the pen width control is disabled, and
                    ' closing it enables it again straight away, before the panel has finished
                    ' hiding.
                    Assert.False(ruler.Enabled)
                    If i = 0 Then Tap(main, "fastRenderRadioButton")
                    Tap(main, closers(i))
                    Assert.True(ruler.Enabled)
                    Dim panel As String = panels(i)
                    WaitFor(Function() Not Shown(main, panel))
                Next
                ' Picking fast render in the first panel clears the dynamic render choice.
                Assert.False(Value(main, "dynamicRenderRadioButton").Checked)
                Drag(main, 50, 100, 150, 100)
                Drag(main, 50, 120, 150, 120)
                ' Under fast render an undo must still redraw the first line and clear the second.
                Tap(main, "undo_btn")
                Assert.Equal(Color.Black.ToArgb(), Pixel(main, 100, 100).ToArgb())
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 100, 120).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub TrialHidesTheWindowAfter180Ticks()
        Run(Sub()
                Dim main As Form = Home()
                Dim trial As Timer = Value(main, "TrialTimer")
                Assert.True(trial.Enabled)
                ' A 1 ms interval lets the 180 ticks that end the trial pass quickly.
                trial.Interval = 1
                WaitFor(Function() Not main.Visible)
                ' The counter stops at 180, the tick on which the window is hidden and the
                ' thank-you notice is shown.
                Assert.Equal(180, Value(main, "seconds"))
                Assert.StartsWith("Thanks for using the trial version of ValleMex.", Notices.Last())
            End Sub)
    End Sub
End Class
