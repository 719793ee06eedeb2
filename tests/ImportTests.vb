Imports System.IO

''' <summary>
''' Sharing the "Windows" collection with StartTests makes xUnit run these tests one after another,
''' never alongside each other, so they do not overlap on the shared window and database state.
''' </summary>
<Collection("Windows")>
Public Class ImportTests
    Implements IDisposable
    ''' <summary>
    ''' Folder takes the colour for photo i from index i, so it can make at most 20 photos; the
    ''' tests ask for 2, 9, 11 and 20.
    ''' </summary>
    Private Shared ReadOnly Colours As Color() = {Color.Red, Color.Blue, Color.Green, Color.Yellow, Color.Purple, Color.Orange, Color.Teal, Color.Navy, Color.Maroon, Color.Olive, Color.Silver, Color.Fuchsia, Color.Lime, Color.Aqua, Color.Gray, Color.Brown, Color.Pink, Color.Gold, Color.Coral, Color.Khaki}

    ''' <summary>A folder of \My Documents holding one photo of each of the first count colours.</summary>
    Private Shared Function Folder(ByVal count As Integer) As String
        ' The tick-count suffix makes a new folder name each run, and it is the run of 15 or more
        ' digits that Dispose's pattern looks for.
        Dim name As String = "Photos" & Date.Now.Ticks
        For i As Integer = 0 To count - 1
            ' Even numbers get .bmp and odd numbers .BMP, as in p0.bmp and p1.BMP. Photo
            ' lowercases the name before it picks a format, so both are saved as bitmaps.
            Photo(name, "p" & i & If(i Mod 2 = 0, ".bmp", ".BMP"), Colours(i))
        Next
        Return name
    End Function

    ''' <summary>The colour of the photo recorded under a file number.</summary>
    Private Shared Function Recorded(ByVal number As Integer) As Color
        ' file_num is matched as text. Last takes the final row the query returns and throws when
        ' no row matches.
        Dim path As String = Rows("p_sketch_dbase", "SELECT file_loc FROM imageviewer WHERE file_num = @name", number.ToString(), "file_loc").Last()
        Using picture As New Bitmap(path)
            ' Every photo is one flat colour 40 by 30 pixels, so any pixel inside it, here (5, 5),
            ' gives that colour.
            Return picture.GetPixel(5, 5)
        End Using
    End Function

    ''' <summary>Drops the photo folders the tests made in \My Documents.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each test. Only folders whose names match the pattern are
        ' deleted, so other folders in My Documents stay.
        For Each made As String In Directory.GetDirectories("/My Documents")
            If Text.RegularExpressions.Regex.IsMatch(Path.GetFileName(made), "^(Photos|Files|Mixed)\d{15,}$") Then Directory.Delete(made, True)
        Next
    End Sub

    ''' <summary>The sketch's line over the photo, with "Show Background With My Sketch" checked.</summary>
    Private Shared Sub SketchOver(ByVal main As Form, ByVal colour As Color)
        ' The tests draw their line from (50,100) to (150,100) with Drag. (150,200) is off that
        ' line, so the photo shows there, while (100,100) lies on the line and must stay black.
        Assert.Equal(colour.ToArgb(), Pixel(main, 150, 200).ToArgb())
        Assert.Equal(Color.Black.ToArgb(), Pixel(main, 100, 100).ToArgb())
        Assert.Equal("True|False|False", Checked(main))
    End Sub

    ''' <summary>
    ''' The three menu states come in a fixed order: with sketch, only, hide. For example,
    ''' "False|True|False" means Show Background Only is checked.
    ''' </summary>
    Private Shared Function Checked(ByVal main As Form) As String
        Return String.Join("|", {"ShowBG_W_PicMenuItem", "showBG_MenuItem", "hideBG_MenuItem"}.Select(Function(item) Value(main, item).Checked.ToString()))
    End Function

    Private Shared Function Background(ByVal main As Form) As List(Of String)
        ' The background rows are kept in the second database and keyed by the window's current
        ' picture name.
        Return Rows("p_sketch2_dbase", "SELECT bg_pic_name FROM bg_pics WHERE pic_name = @name", Value(main, "newPicName"), "bg_pic_name")
    End Function

    ''' <summary>Opens the thumbnail viewer from the main window and picks a folder in it.</summary>
    Private Shared Function Viewer(ByVal main As Form, ByVal name As String, ByVal menuText As String) As Form
        ' The thumbnail option is chosen first so that the menu item opens the viewer. The viewer
        ' is then looked up through its tracked field, not taken as a return value.
        Tap(main, "thumb_RadioButton")
        Menu(main, menuText)
        Dim shown As Form = Tracked("frmimageViewer")
        Assert.True(shown.Visible)
        Value(shown, "ComboBoxFolders").SelectedItem = name
        ' Pumping after the folder is selected lets the viewer fill its picture boxes before the
        ' caller reads them.
        Pump()
        Return shown
    End Function

    Private Shared Sub Pick(ByVal page As Form, ByVal slot As Integer)
        Tap(page, "PictureBox" & slot)
        ' The viewer hides once a thumbnail is taken, so a hidden viewer marks the end of the
        ' pick.
        WaitFor(Function() Not page.Visible)
    End Sub

    <Fact>
    Public Sub ImportingPicturesChoosesThumbnailsOrAFile()
        Run(Sub()
                Dim main As Form = Home()
                ' The import panel is opened again from the menu for each choice, because choosing
                ' hides it.
                For Each choice As String In {"thumb_RadioButton", "file_RadioButton"}
                    Menu(main, "Importing Pictures")
                    Assert.True(Value(main, "ImportPanel").Visible)
                    ' The choice is tapped only after ImportTimer has stopped.
                    WaitFor(Function() Not Value(main, "ImportTimer").Enabled)
                    Tap(main, choice)
                    Assert.True(Value(main, choice).Checked)
                    WaitFor(Function() Not Value(main, "ImportPanel").Visible)
                Next
                ' After the second pass has chosen the file option, the thumbnail option is no
                ' longer checked.
                Assert.False(Value(main, "thumb_RadioButton").Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub AFileBecomesTheBackgroundOfTheSketch()
        ' The photo is made on the test thread before Run. Its full path is what the file dialog
        ' receives and what bg_pics is expected to store.
        Dim sky As String = Photo("Files" & Date.Now.Ticks, "sky.bmp", Color.Blue)
        Run(Sub()
                Dim main As Form = Home()
                Drag(main, 50, 100, 150, 100)
                ' FileToOpen must be set before the menu item, because the Answer timer types it
                ' into the dialog that the item opens.
                FileToOpen = sky
                Menu(main, "As A Background")
                Assert.Equal({sky}, Background(main))
                SketchOver(main, Color.Blue)
            End Sub)
    End Sub

    <Fact>
    Public Sub AThumbnailBecomesTheBackgroundAndPagesTurn()
        ' Eleven photos fill more than the nine picture boxes, so a second page is needed.
        Dim name As String = Folder(11)
        Run(Sub()
                Dim main As Form = Home()
                Drag(main, 50, 100, 150, 100)
                Dim page As Form = Viewer(main, name, "As A Background")
                Assert.Equal(11, Rows("p_sketch_dbase", "SELECT file_loc FROM imageviewer WHERE file_loc LIKE @name", "/My Documents/" & name & "/%", "file_loc").Count)
                Assert.True(Value(page, "morePanel").Visible)
                ' Slot n on page 1 shows file_num n.
                Assert.Equal(Recorded(1).ToArgb(), Value(page, "PictureBox1").Image.GetPixel(5, 5).ToArgb())
                Assert.NotNull(Value(page, "PictureBox9").Image)
                Tap(page, "Button1")
                Assert.Equal("Page 2", Value(page, "page").Text)
                ' On page 2, slot n shows file_num 9 + n. Slot 2 therefore holds 11, the last
                ' photo, and slot 3 stays empty.
                Assert.Equal(Recorded(11).ToArgb(), Value(page, "PictureBox2").Image.GetPixel(5, 5).ToArgb())
                Assert.Null(Value(page, "PictureBox3").Image)
                Tap(page, "Button1")
                Assert.Equal("Page 1", Value(page, "page").Text)
                ' Picking slot 2 on page 1 makes file_num 2 the background.
                Pick(page, 2)
                SketchOver(main, Recorded(2))
                Assert.Single(Background(main))
                Menu(page, "Home")
                Assert.True(Tracked("frmhome").Visible)
                ' Home from the viewer shows a frmhome that is a different form object from the
                ' window the test started with.
                Assert.NotSame(main, Tracked("frmhome"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReplacingErasesOnlyOnYesAndShowsThePhotoAlone()
        Dim name As String = Folder(2)
        Run(Sub()
                Dim main As Form = Home()
                Drag(main, 50, 100, 150, 100)
                Tap(main, "thumb_RadioButton")
                ' Both No and Cancel must leave the stroke in place and open no viewer.
                For Each answer As String In {"No", "Cancel"}
                    ' An answer is queued before the menu is clicked so that the Answer timer
                    ' presses that button on the confirmation box.
                    Answers.Enqueue(answer)
                    Menu(main, "Replace/Erase Current Picture")
                    Pump()
                    Assert.StartsWith("Do you really want to erase", Notices.Last())
                    Assert.Single(Shapes(main))
                    Assert.Null(Tracked("frmimageViewer"))
                Next
                ' Yes is queued before Viewer runs, so the erase is confirmed before the folder is
                ' picked.
                Answers.Enqueue("Yes")
                Dim page As Form = Viewer(main, name, "Replace/Erase Current Picture")
                Assert.Empty(Shapes(main))
                Pick(page, 1)
                ' After the erase, (100,100), where the line used to be, shows photo 1, and Show
                ' Background Only is checked.
                Assert.Equal(Recorded(1).ToArgb(), Pixel(main, 100, 100).ToArgb())
                Assert.Equal("False|True|False", Checked(main))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowAndHideTheBackground()
        Dim sky As String = Photo("Files" & Date.Now.Ticks, "sky.bmp", Color.Blue)
        Run(Sub()
                Dim main As Form = Home()
                ' With no photo imported yet, each of the three items shows a notice asking for a
                ' photo and leaves Hide Background checked.
                For Each item As String In {"Show Background With My Sketch", "Show Background Only", "Hide Background"}
                    Menu(main, item)
                    Pump()
                    Assert.Contains("Import A Photo", Notices.Last())
                    Assert.Equal("False|False|True", Checked(main))
                Next
                FileToOpen = sky
                Menu(main, "As A Background")
                Drag(main, 50, 100, 150, 100)
                Menu(main, "Show Background Only")
                Assert.Equal("False|True|False", Checked(main))
                ' With the background only, (100,100) shows blue even though the line crosses it.
                Assert.Equal(Color.Blue.ToArgb(), Pixel(main, 100, 100).ToArgb())
                Menu(main, "Hide Background")
                Assert.Equal("False|False|True", Checked(main))
                ' Hiding the background leaves white away from the line and black on it.
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 150, 200).ToArgb())
                Assert.Equal(Color.Black.ToArgb(), Pixel(main, 100, 100).ToArgb())
                Menu(main, "Show Background With My Sketch")
                SketchOver(main, Color.Blue)
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadingADrawingDrawsItsStoredBackgroundAgain()
        Dim sky As String = Photo("Files" & Date.Now.Ticks, "sky.bmp", Color.Blue)
        ' The tick suffix keeps the drawing name unique across runs.
        Dim name As String = "beach" & Date.Now.Ticks
        Run(Sub()
                Dim main As Form = Home()
                Drag(main, 50, 100, 150, 100)
                FileToOpen = sky
                Menu(main, "As A Background")
                Menu(main, "Save As")
                Value(main, "saveAsTextBox").Text = name
                ' Button1 on the main window confirms the name typed into saveAsTextBox.
                Tap(main, "Button1")
                Assert.Equal({sky}, Background(main))
                Menu(main, "New")
                ' New clears the background, so (150,200) turns white.
                Assert.Equal(Color.White.ToArgb(), Pixel(main, 150, 200).ToArgb())
                Menu(main, "Load A Drawing")
                Value(main, "ComboBoxBoards").SelectedItem = name
                ' The load is done once newPicName equals the chosen drawing.
                WaitFor(Function() Value(main, "newPicName") = name)
                SketchOver(main, Color.Blue)
            End Sub)
    End Sub

    <Fact>
    Public Sub PageTwoAndPageThreeViewersTurnAndSetTheBackground()
        ' Twenty photos split as file_num 1–9 in the first viewer, 10–18 in imageViewer2 and 19–20
        ' in the third viewer.
        Dim name As String = Folder(20)
        Run(Sub()
                Dim main As Form = Home()
                Dim first As Form = Viewer(main, name, "As A Background")
                ' The second viewer is created and shown directly, not reached through the first
                ' viewer.
                Dim two As New ValleMex.imageViewer2
                two.Show()
                Pump()
                ' In imageViewer2, slot n shows file_num 9 + n, so slot 1 shows 10 and slot 9
                ' shows 18.
                Assert.Equal(Recorded(10).ToArgb(), Value(two, "PictureBox1").Image.GetPixel(5, 5).ToArgb())
                Assert.Equal(Recorded(18).ToArgb(), Value(two, "PictureBox9").Image.GetPixel(5, 5).ToArgb())
                Assert.True(Value(two, "morePanel").Visible)
                ' Button1 here opens the third viewer and hides this one.
                Tap(two, "Button1")
                Dim three As Form = Tracked("frmimageViewer3A")
                Assert.True(three.Visible)
                Assert.False(two.Visible)
                Assert.Equal(Recorded(19).ToArgb(), Value(three, "PictureBox1").Image.GetPixel(5, 5).ToArgb())
                Assert.Null(Value(three, "PictureBox3").Image)
                ' Slot 2 of the third viewer is file_num 20. No line is drawn in this test, so
                ' only (150,200) is checked.
                Pick(three, 2)
                Assert.Equal(Recorded(20).ToArgb(), Pixel(main, 150, 200).ToArgb())
                Menu(three, "Home")
                Dim other As Form = Tracked("frmhome")
                Assert.True(other.Visible)
                ' Button2 on the third viewer goes back to a tracked imageViewer2.
                Tap(three, "Button2")
                Dim again As Form = Tracked("frmimageViewer2")
                Assert.True(again.Visible)
                Pick(again, 1)
                Assert.Equal(Recorded(10).ToArgb(), Pixel(main, 150, 200).ToArgb())
                ' After a second pick, bg_pics still holds one row for the picture.
                Assert.Single(Background(main))
                Menu(again, "Home")
                Assert.True(Tracked("frmhome").Visible)
                Assert.NotSame(other, Tracked("frmhome"))
                Tap(again, "Button2")
                Assert.True(Tracked("frmimageViewer").Visible)
                ' Button2 on imageViewer2 brings back a viewer that is a different form from the
                ' first one.
                Assert.NotSame(first, Tracked("frmimageViewer"))
            End Sub)
    End Sub

    <Fact>
    Public Sub OnlyImageFilesAreRecordedAndTheirSlotsFilled()
        Dim name As String = "Mixed" & Date.Now.Ticks
        ' Every name not ending in .bmp is saved as JPEG, .gif included.
        For Each file As String In {"a.bmp", "b.JPG", "c.jpeg", "d.gif", "e.Jpg", "f.v2.jpg"}
            Photo(name, file, Color.Red)
        Next
        File.WriteAllText("/My Documents/" & name & "/notes.txt", "notes")
        ' A text file and a subfolder are added alongside the six photos.
        Directory.CreateDirectory("/My Documents/" & name & "/sub")
        Run(Sub()
                Dim main As Form = Home()
                Dim page As Form = Viewer(main, name, "As A Background")
                ' ORDER BY gives a fixed order to compare against.
                Dim recordedFiles As List(Of String) = Rows("p_sketch_dbase", "SELECT file_loc FROM imageviewer WHERE file_loc LIKE @name ORDER BY file_loc", "/My Documents/" & name & "/%", "file_loc")
                ' Only these four files are expected to be recorded; e.Jpg and f.v2.jpg are not.
                Assert.Equal({"a.bmp", "b.JPG", "c.jpeg", "d.gif"}, recordedFiles.Select(Function(path) path.Substring(path.LastIndexOf("/") + 1)))
                ' 8 is the folder's entry count: six photos, notes.txt and sub.
                Assert.Equal("8", Value(page, "countLabel").Text)
                Assert.False(Value(page, "morePanel").Visible)
                For slot As Integer = 1 To 9
                    ' A slot must hold an image exactly when some imageviewer row has that slot
                    ' number as its file_num.
                    Dim filled As Boolean = Rows("p_sketch_dbase", "SELECT file_loc FROM imageviewer WHERE file_num = @name", slot.ToString(), "file_loc").Any()
                    Assert.Equal(filled, Value(page, "PictureBox" & slot).Image IsNot Nothing)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub TenEntriesOfWhichNineArePhotosShowMore()
        Dim name As String = Folder(9)
        ' Nine photos plus notes.txt give ten entries, which is more than the nine slots, so the
        ' more panel shows.
        File.WriteAllText("/My Documents/" & name & "/notes.txt", "notes")
        Run(Sub()
                Dim main As Form = Home()
                Dim page As Form = Viewer(main, name, "As A Background")
                Assert.Equal("10", Value(page, "countLabel").Text)
                Assert.True(Value(page, "morePanel").Visible)
            End Sub)
    End Sub
End Class
