Imports System.IO

''' <summary>
''' Shares the "Windows" collection with ImportTests, so xUnit never runs the two alongside each
''' other.
''' </summary>
<Collection("Windows")>
Public Class StartTests
    <Fact>
    Public Sub StartsBehindTheTrialNoticeAndMakesBothDatabases()
        ' Both database files are deleted so the program must create them at startup.
        File.Delete("/My Documents/p_sketch_dbase.sdf")
        File.Delete("/My Documents/p_sketch2_dbase.sdf")
        Dim seen As New List(Of String)
        Run(Sub()
                ' Main runs Application.Run(My.Forms.home). The default instance is made first, as
                ' in the program, where no timer runs before it; Main then takes that instance.
                DefaultHome()
                Dim watcher As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler watcher.Tick,
                    Sub()
                        ' The list is copied before the loop because closing a form changes
                        ' Application.OpenForms.
                        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            ' Each time the timer ticks it closes the main window once the notice
                            ' is shown, and records the window's title.
                            If TypeOf open Is ValleMex.home AndAlso open.Visible AndAlso Notices.Count > 0 Then
                                seen.Add(open.Text)
                                open.Close()
                            End If
                        Next
                    End Sub
                watcher.Start()
                ' The program's entry point, called with no arguments, returns once the main
                ' window is closed.
                GetType(ValleMex.home).Assembly.EntryPoint.Invoke(Nothing, Nothing)
                watcher.Dispose()
            End Sub)
        Assert.Equal({"ValleMex Trial"}, seen)
        Assert.StartsWith("All features are available in this FREE trial version.", Notices.Single())
        Dim tables As New List(Of String)
        For Each database As String In {"p_sketch_dbase", "p_sketch2_dbase"}
            tables.AddRange(Rows(database, "SELECT name FROM sqlite_master WHERE type = 'table' AND name <> @name", "sqlite_sequence", "name"))
        Next
        ' The expected order is the first database's three tables followed by bg_pics from the
        ' second.
        Assert.Equal({"shape", "pictures", "imageviewer", "bg_pics"}, tables)
        ' Startup leaves exactly one non-empty picture name, made of "untitled" and digits.
        Assert.Matches("^untitled\d+$", Rows("p_sketch_dbase", "SELECT pic_name FROM pictures WHERE pic_name <> @name", "", "pic_name").Single())
    End Sub
End Class
