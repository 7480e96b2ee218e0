Imports System.io
Imports Interop.aspZip

Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point: starts the Windows Forms message loop with a new instance of this form and
    ''' returns when that form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Wired by hand; adding a Handles clause to these too would run each handler twice per
        ' click.
        AddHandler Me.Load, AddressOf Form1_Load
        AddHandler btnAdd.Click, AddressOf btnAdd_Click
        AddHandler btnExtract.Click, AddressOf btnExtract_Click
        AddHandler btnDel.Click, AddressOf btnDel_Click
        AddHandler btnCreate.Click, AddressOf btnCreate_Click
    End Sub

    ''' <summary>
    ''' Wired through its Handles clause rather than AddHandler. Once a file is picked, ShowButtons
    ''' runs before Refresh_Contents, so the buttons match whether the chosen path exists.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim openFileDialog1 As New OpenFileDialog

        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "zip files (*.zip)|*.zip|All files (*.*)|*.*"
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            edZipFileName.Text = openFileDialog1.FileName
            ShowButtons()
            Refresh_Contents()
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Refresh_Contents()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Label2.Text = ""
        ShowButtons()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from a fresh archiver on each call. Each row holds the name, size and
    ''' compressed size, converted to strings; the name is the item's Text, which delete and extract
    ''' rely on.
    ''' </summary>
    Private Sub Refresh_Contents()
        ListView1.Items.Clear()
        For Each entry As ZipEntryInfo In OpenZip().Entries()
            ListView1.Items.Add(New ListViewItem(New String() {entry.Name, entry.Size, entry.CompressedSize}))
        Next
        ' For example, three entries in c:\a.zip give "3 file(s) in c:\a.zip".
        Label2.Text = ListView1.Items.Count & " file(s) in " & edZipFileName.Text
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An empty name stops here with a prompt. Otherwise ShowButtons afterwards enables the
        ' actions that need an existing archive.
        If edZipFileName.Text = "" Then
            MsgBox("Type the name of the ZIP file to create.")
            Exit Sub
        End If
        OpenZip().Create()
        DebugMessage("Created " & edZipFileName.Text)
        ShowButtons()
        Refresh_Contents()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim openFileDialog1 As New OpenFileDialog

        openFileDialog1.Multiselect = True
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then AddFiles(openFileDialog1.FileNames)
    End Sub

    ''' <summary>
    ''' One archiver serves every selected file, and the list is rebuilt once after the loop rather
    ''' than per file.
    ''' </summary>
    Public Sub AddFiles(ByVal FileNames() As String)
        Dim zip As ZipArchiver = OpenZip()
        For Each FileName As String In FileNames
            zip.AddFile(FileName)
            DebugMessage("Added " & FileName & " to " & edZipFileName.Text)
        Next
        Refresh_Contents()
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' NothingSelected shows its own prompt, so an empty selection exits silently here.
        If NothingSelected("delete") Then Exit Sub
        Dim zip As ZipArchiver = OpenZip()
        ' item.Text is the entry name from the first column, as set by Refresh_Contents.
        For Each item As ListViewItem In ListView1.SelectedItems
            zip.Delete(item.Text)
            DebugMessage("Deleted " & item.Text & " from " & edZipFileName.Text)
        Next
        Refresh_Contents()
    End Sub

    Private Sub btnExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If NothingSelected("extract") Then Exit Sub
        Dim folderBrowserDialog1 As New FolderBrowserDialog

        If folderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then ExtractFiles(folderBrowserDialog1.SelectedPath)
    End Sub

    ''' <summary>
    ''' Only the selected rows are extracted, each into the same folder. No refresh follows, so the
    ''' selection stays as it was.
    ''' </summary>
    Public Sub ExtractFiles(ByVal Folder As String)
        Dim zip As ZipArchiver = OpenZip()
        For Each item As ListViewItem In ListView1.SelectedItems
            zip.Extract(item.Text, Folder)
            DebugMessage("Extracted " & item.Text & " from " & edZipFileName.Text & " to " & Folder)
        Next
    End Sub

    ''' <summary>
    ''' Returns True when no row is selected, after showing a prompt built from Action, such as
    ''' "Select the files to delete.".
    ''' </summary>
    Private Function NothingSelected(ByVal Action As String) As Boolean
        If ListView1.SelectedItems.Count = 0 Then MsgBox("Select the files to " & Action & ".")
        Return ListView1.SelectedItems.Count = 0
    End Function

    ''' <summary>
    ''' Uses the function-name return variable: each call yields a new archiver pointed at whatever
    ''' path the text box holds at that moment.
    ''' </summary>
    Private Function OpenZip() As ZipArchiver
        OpenZip = New ZipArchiver
        OpenZip.ZipFileName = edZipFileName.Text
    End Function

    ''' <summary>
    ''' Messages appear only while the debug check box is ticked; otherwise the actions run without
    ''' confirmation.
    ''' </summary>
    Private Sub DebugMessage(ByVal Text As String)
        If cbDebug.Checked Then MsgBox(Text, MsgBoxStyle.Information, "Debug Messages")
    End Sub

    Private Sub ShowButtons()
        Dim bEnabled As Boolean = False
        If FileExists(edZipFileName.Text) Then bEnabled = True
        btnAdd.Enabled = bEnabled
        btnDel.Enabled = bEnabled
        btnExtract.Enabled = bEnabled
        btnRefresh.Enabled = bEnabled
        ' Create is offered only while the archive is missing, and the other actions only while it
        ' exists.
        btnCreate.Enabled = Not bEnabled
        ' A missing archive also empties the list, so rows from a previous archive are not left on
        ' screen.
        If Not bEnabled Then ListView1.Items.Clear()
    End Sub

    Public Function FileExists(ByVal Fname As String) As Boolean
        ' Dir on a path ending in "\" returns a file inside that folder, so folder paths and empty
        ' names count as missing.
        If Fname = "" Or Microsoft.VisualBasic.Right(Fname, 1) = "\" Then
            Return False
        Else
            ' Dir returns a matching file name, or an empty string when there is no match, so a
            ' non-empty result counts as existing.
            Return Not (Dir(Fname, FileAttribute.Normal) = "")
        End If
    End Function

End Class
