Imports System.io
Imports Interop.aspZip

Public Class Form1
    Inherits System.Windows.Forms.Form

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
        AddHandler btnAdd.Click, AddressOf Button1_Click
        AddHandler btnExtract.Click, AddressOf btnExtract_Click
        AddHandler btnDel.Click, AddressOf btnDel_Click
        AddHandler btnCreate.Click, AddressOf btnCreate_Click
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim openFileDialog1 As New OpenFileDialog

        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "zip files (*.zip)|*.zip|All files (*.*)|*.*"
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            edZipFileName.Text = openFileDialog1.FileName
            ShowButtons()
            Refreh_Contentes()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Refreh_Contentes()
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
        If Not bEnabled Then ListView1.Items.Clear()
    End Sub

    Public Function FileExists(ByVal Fname As String) As Boolean
        ' Dir on a path ending in "\" returns a file inside that folder, so folder paths and empty
        ' names count as missing.
        If Fname = "" Or Microsoft.VisualBasic.Right(Fname, 1) = "\" Then
            Return False
        Else
            Return Not (Dir(Fname, FileAttribute.Normal) = "")
        End If
    End Function

End Class
