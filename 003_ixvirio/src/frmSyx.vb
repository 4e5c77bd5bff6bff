' Lists the .syx files in the folder held in My.Settings.SYXPATH and sends the one that is
' double-clicked through frmMain.sendSyxFile. _currentFile holds the last chosen name, without its
' extension, and is used to select that entry again after each reload. Browsing for a file also
' changes SYXPATH to that file's folder, so the list then shows that folder. SelectItem matches
' only names already in the list, so reload runs before it each time.
Imports System.IO
Public Class frmSyx
    Dim _currentFile As String = ""

    Private Sub frmSyx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _currentFile <> "" Then
            Me.reload()
            SelectItem(_currentFile)
        End If
    End Sub

    Public Sub reload()
        syxlist.Items.Clear()
        If Directory.Exists(My.Settings.SYXPATH) Then
            Dim f() As String = Directory.GetFiles(My.Settings.SYXPATH)
            For Each fil As String In f
                ' The extension is compared in upper case, so both "a.syx" and "a.SYX" are listed,
                ' each shown as "a".
                If UCase(fil).EndsWith(".SYX") Then
                    syxlist.Items.Add(Path.GetFileNameWithoutExtension(fil))
                End If
            Next
        End If

    End Sub

    Public Sub SelectItem(name As String)
        For i As Integer = 0 To syxlist.Items.Count - 1
            ' Names are compared exactly and the first match wins; if nothing matches, the current
            ' selection stays as it is.
            If name = syxlist.Items(i) Then
                syxlist.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Using dialog As New OpenFileDialog
            dialog.Filter = "*.syx|*.syx"
            dialog.InitialDirectory = My.Settings.SYXPATH
            If dialog.ShowDialog() = DialogResult.OK Then
                ' The folder is stored before reload runs, so the list is rebuilt from the chosen
                ' file's folder.
                My.Settings.SYXPATH = System.IO.Path.GetDirectoryName(dialog.FileName)
                Me.reload()
                _currentFile = Path.GetFileNameWithoutExtension(dialog.FileName)
                Me.SelectItem(_currentFile)
            End If
        End Using
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.reload()
        Me.SelectItem(_currentFile)
        lCurrent.Text = _currentFile
    End Sub

    Private Sub frmSyx_Load1(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lCurrent.Text = _currentFile
    End Sub

    Private Sub syxlist_DoubleClick(sender As System.Object, e As System.EventArgs) Handles syxlist.DoubleClick
        ' A double-click with no item selected does nothing.
        If syxlist.SelectedItem Is Nothing Then Exit Sub
        _currentFile = CStr(syxlist.SelectedItem)
        frmMain.sendSyxFile(My.Settings.SYXPATH & "\" & _currentFile & ".syx")
    End Sub

    Private Sub syxlist_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles syxlist.SelectedIndexChanged

    End Sub
End Class
