' Each job of Form1 as the program joins it: the form is shown, buttons are clicked, and where a job
' asks a dialog first, the member that takes the dialog's answer is called with it.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own random folder under the temp path, and Dispose deletes it with
    ''' everything in it, so archives and extracted files never carry over between tests.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly ZipName As String = Path.Combine(Folder, "test.zip")
    ''' <summary>
    ''' The form is built here but only appears once ShowOn or Form.Show is called.
    ''' </summary>
    Private ReadOnly Form As New Form1

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    Private Function Find(ByVal Name As String) As Control
        ' The lookup is by control name among the form's own Controls collection, and the callers
        ' cast or read the result straight away.
        Return Form.Controls(Name)
    End Function

    Private Function Rows() As ListView.ListViewItemCollection
        Return CType(Find("ListView1"), ListView).Items
    End Function

    Private Function RowNames() As String()
        Return Rows().Cast(Of ListViewItem).Select(Function(row) row.Text).ToArray()
    End Function

    ' Writes a file into the test folder and returns its path.
    Private Function WriteFile(ByVal Name As String, ByVal Text As String) As String
        ' Assigning to the function name sets the return value, and the next line reuses it as the
        ' path. WriteAllText overwrites a file of the same name.
        WriteFile = Path.Combine(Folder, Name)
        File.WriteAllText(WriteFile, Text)
    End Function

    ' Shows the form on ZipName, made beforehand with the entries given (none: no archive).
    Private Sub ShowOn(ByVal ParamArray Entries() As String)
        ' With no names, no archive is made, so ShowOn() leaves the form on a name that does not
        ' exist. Each entry's text is "contents of " plus its name, e.g. 17 characters for a.txt.
        If Entries.Length > 0 Then
            Using archive As ZipArchive = ZipFile.Open(ZipName, ZipArchiveMode.Create)
                For Each entry As String In Entries
                    archive.CreateEntryFromFile(WriteFile(entry, "contents of " & entry), entry)
                Next
            End Using
        End If
        ' The name is filled in before Show, so tests can check button states right after ShowOn.
        Find("edZipFileName").Text = ZipName
        Form.Show()
    End Sub

    Private Function EntryNames() As String()
        ' This reads the file on disk, so the tests check the archive itself and not only what the
        ' ListView shows.
        Using archive As ZipArchive = ZipFile.OpenRead(ZipName)
            Return archive.Entries.Select(Function(entry) entry.FullName).ToArray()
        End Using
    End Function

    ' Runs the action and closes every window that it opens over the form; returns their captions.
    Private Function Windows(ByVal Action As Action) As List(Of String)
        Dim captions As New List(Of String)
        ' The form's timer ticks on the UI thread whenever messages are pumped, including inside a
        ' modal dialog that Action opens. Each tick records the dialog's caption and closes it, so
        ' Action can return. When nothing opens, the list stays empty.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' The open forms are copied to an array first because closing
                                   ' one changes Application.OpenForms. The form under test is
                                   ' skipped.
                                   For Each opened As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If opened IsNot Form Then captions.Add(opened.Text) : opened.Close()
                                   Next
                               End Sub
        timer.Start()
        Action()
        timer.Dispose()
        Return captions
    End Function

    <Fact>
    Public Sub StartShowsCreateOnlyForAMissingArchive()
        ShowOn()
        Assert.True(Find("btnCreate").Enabled)
        ' Or evaluates all four, so the assertion fails if any one of those buttons is enabled.
        Assert.False(Find("btnAdd").Enabled Or Find("btnDel").Enabled Or Find("btnExtract").Enabled Or Find("btnRefresh").Enabled)
        Assert.NotEqual("Label2", Find("Label2").Text)
    End Sub

    <Fact>
    Public Sub RefreshListsEveryEntryAndLaterChanges()
        ShowOn("a.txt", "b.txt")
        CType(Find("btnRefresh"), Button).PerformClick()
        Assert.Equal({"a.txt", "b.txt"}, RowNames())
        ' The second column is compared with the uncompressed length: Len("contents of a.txt") is
        ' 17, so the text must be "17".
        Assert.Equal(CStr(Len("contents of a.txt")), Rows()(0).SubItems(1).Text)
        Assert.Contains("2", Find("Label2").Text)
        ' c.txt is added outside the form, so the second refresh must reread the archive to show 3
        ' rows.
        Using archive As ZipArchive = ZipFile.Open(ZipName, ZipArchiveMode.Update)
            archive.CreateEntry("c.txt")
        End Using
        CType(Find("btnRefresh"), Button).PerformClick()
        Assert.Equal(3, Rows().Count)
    End Sub

    <Fact>
    Public Sub CreateMakesAnEmptyArchiveAndAddTakesSeveralFiles()
        ShowOn()
        ' Create must open no window. The archive exists afterwards with zero entries.
        Assert.Empty(Windows(AddressOf CType(Find("btnCreate"), Button).PerformClick))
        Assert.Empty(EntryNames())
        Assert.True(Find("btnAdd").Enabled)
        Assert.False(Find("btnCreate").Enabled)

        ' AddFiles gets the paths as the file dialog's answer. The rows must follow in the order
        ' given.
        Form.AddFiles({WriteFile("x.txt", "x"), WriteFile("y.txt", "y")})
        Assert.Equal({"x.txt", "y.txt"}, RowNames())
    End Sub

    <Fact>
    Public Sub DeleteRemovesOnlyTheSelectedEntries()
        ShowOn("a.txt", "b.txt", "c.txt")
        CType(Find("btnRefresh"), Button).PerformClick()
        ' Rows 0 and 2 (a.txt and c.txt) are selected, so only b.txt may survive, both in the
        ' archive and in the list.
        Rows()(0).Selected = True
        Rows()(2).Selected = True
        CType(Find("btnDel"), Button).PerformClick()
        Assert.Equal({"b.txt"}, EntryNames())
        Assert.Equal({"b.txt"}, RowNames())
    End Sub

    <Fact>
    Public Sub ExtractWritesTheSelectedEntriesIntoTheFolder()
        ShowOn("a.txt", "b.txt")
        CType(Find("btnRefresh"), Button).PerformClick()
        Rows()(1).Selected = True
        Dim target As String = Directory.CreateDirectory(Path.Combine(Folder, "out")).FullName
        ' The folder is passed as the browse dialog's answer. Only the one selected entry may
        ' appear there, with its contents intact.
        Form.ExtractFiles(target)
        Assert.Equal({Path.Combine(target, "b.txt")}, Directory.GetFiles(target))
        Assert.Equal("contents of b.txt", File.ReadAllText(Path.Combine(target, "b.txt")))
    End Sub

    <Fact>
    Public Sub DebugMessagesTellEachActionOnlyWhileChecked()
        ShowOn("a.txt")
        CType(Find("cbDebug"), CheckBox).Checked = True
        ' With cbDebug checked, adding two files must open exactly two "Debug Messages" windows.
        ' With it cleared, adding one file opens none.
        Dim captions As List(Of String) = Windows(Sub() Form.AddFiles({WriteFile("x.txt", "x"), WriteFile("y.txt", "y")}))
        Assert.Equal({"Debug Messages", "Debug Messages"}, captions)
        CType(Find("cbDebug"), CheckBox).Checked = False
        Assert.Empty(Windows(Sub() Form.AddFiles({WriteFile("z.txt", "z")})))
    End Sub

    <Fact>
    Public Sub EmptyNameOrNothingSelectedOnlyTellsSo()
        Form.Show()
        ' With the name box empty, Create must open exactly one window and write no file into the
        ' folder.
        Assert.Single(Windows(AddressOf CType(Find("btnCreate"), Button).PerformClick))
        Assert.Empty(Directory.GetFiles(Folder))

        Find("edZipFileName").Text = ZipName
        CType(Find("btnCreate"), Button).PerformClick()
        Form.AddFiles({WriteFile("a.txt", "a")})
        ' Nothing is selected after AddFiles, so Extract and Del must each open one window, never
        ' the folder browser, and a.txt must stay in the archive.
        Dim captions As List(Of String) = Windows(AddressOf CType(Find("btnExtract"), Button).PerformClick)
        captions.AddRange(Windows(AddressOf CType(Find("btnDel"), Button).PerformClick))
        Assert.Equal(2, captions.Count)
        Assert.DoesNotContain("Browse For Folder", captions)
        Assert.Equal({"a.txt"}, EntryNames())
    End Sub
End Class
