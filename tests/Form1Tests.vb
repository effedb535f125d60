Imports System.IO
Imports Xunit

' Each test gives the Kernel32 stand-in a Windows folder of its own through SystemRoot, then shows
' Form1 as the program does.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private form As Form1

    ' Fills root\folder with the named files in the order the list sorts them: an .exe is a copy of
    ' ShowVersion.exe, product version 1.0.0.0, any other a text file. Returns the rows the list
    ' shows for the folder, tab-separated as "Salva" writes them.
    Private Function MakeFolder(folder As String, ParamArray names() As String) As List(Of String)
        Dim dir = Directory.CreateDirectory(Path.Combine(root, folder)).FullName
        Dim rows As New List(Of String) From {folder.ToUpperInvariant() & vbTab & vbTab & vbTab}
        For Each name In names
            Dim file = Path.Combine(dir, name)
            Dim version = "0.0.0.0"
            If name.EndsWith(".exe") Then
                IO.File.Copy(GetType(Form1).Assembly.Location, file)
                version = "1.0.0.0"
            Else
                IO.File.WriteAllText(file, "testo di " & name)
            End If
            Dim info As New FileInfo(file)
            rows.Add(name & vbTab & version & vbTab & info.CreationTime.ToString & vbTab & info.Length)
        Next
        Return rows
    End Function

    Private Function Find(Of T As Control)(name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' Shows Form1 and pumps its messages until "Salva" shows, once the Load's reading is done.
    Private Sub ShowLoaded()
        Environment.SetEnvironmentVariable("SystemRoot", root)
        form = New Form1
        form.Show()
        Assert.True(Find(Of ProgressBar)("prgBar").Visible)
        Dim limit = DateTime.Now.AddSeconds(30)
        Do Until Find(Of Button)("cmdButton").Visible OrElse DateTime.Now > limit
            Application.DoEvents()
        Loop
        Assert.True(Find(Of Button)("cmdButton").Visible)
        Assert.False(Find(Of ProgressBar)("prgBar").Visible)
    End Sub

    Private Function GridRows() As List(Of String)
        Return Find(Of DataGridView)("griglia").Rows.Cast(Of DataGridViewRow) _
            .Select(Function(r) String.Join(vbTab, r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))) _
            .ToList()
    End Function

    <Fact>
    Public Sub ListsEachFolderUnderItsHeading()
        Dim expected = MakeFolder("System32", "notes.txt", "ShowVersion.exe")
        expected.AddRange(MakeFolder("SysWOW64", "ShowVersion.exe", "wow.txt"))
        ShowLoaded()
        Assert.Equal(expected, GridRows())
        ' The bar followed the second folder: its last file of two reported 50.
        Assert.Equal(50, Find(Of ProgressBar)("prgBar").Value)
    End Sub

    <Fact>
    Public Sub LeavesOutSysWow64HeadingWithoutTheFolder()
        Dim expected = MakeFolder("System32", "notes.txt", "ShowVersion.exe")
        ShowLoaded()
        Assert.Equal(expected, GridRows())
    End Sub

    ' Once the save dialog shows, types fileName in its file name box and presses the button named.
    Private Sub AnswerDialog(buttonText As String, fileName As String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot form)
                If dialog Is Nothing Then Return
                timer.Stop()
                Dim controls = dialog.Controls.Cast(Of Control)
                controls.OfType(Of ComboBox).First(Function(c) c.Text = "Valvano - Lista file SystemDir").Text = fileName
                controls.OfType(Of Button).First(Function(b) b.Text = buttonText).PerformClick()
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub SalvaWritesTheListToTheChosenFileAndCancelWritesNothing()
        Dim expected = MakeFolder("System32", "notes.txt", "ShowVersion.exe")
        ShowLoaded()
        Dim target = Path.Combine(root, "lista.txt")

        AnswerDialog("Cancel", target)
        Find(Of Button)("cmdButton").PerformClick()
        Assert.False(File.Exists(target))

        AnswerDialog("Save", target)
        Find(Of Button)("cmdButton").PerformClick()
        Assert.Equal(expected, File.ReadAllLines(target))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        Directory.Delete(root, True)
    End Sub
End Class
