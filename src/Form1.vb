' Lists the files in the Windows system directory and, where one exists, the WOW64 system
' directory, showing each file's name, product version, creation time and size in a grid. Loading
' starts a BackgroundWorker that builds a List(Of Log) off the UI thread and reports progress per
' directory. The completed handler stores the list in mlst and binds it to the grid. The save
' button, hidden until then, writes mlst to a tab-separated text file.
Imports System.IO
Imports System.ComponentModel
Public Class Form1

    Private Declare Function GetSystemDirectory Lib "Kernel32.dll" _
              Alias "GetSystemDirectoryA" _
              (ByVal lpBuffer As String, ByVal uSize As Integer) As Integer
    Private Declare Function GetSystemWow64Directory Lib "Kernel32.dll" _
              Alias "GetSystemWow64DirectoryA" _
              (ByVal lpBuffer As String, ByVal uSize As Integer) As Integer


    ''' <summary>
    ''' Set only by bgWorker_RunWorkerCompleted and read by the export handler.
    ''' </summary>
    Private mlst As List(Of Log)
    ''' <summary>
    ''' One grid and export row, with every value held as text; section header rows set only Name.
    ''' </summary>
    Public Class Log
        Public Property Name As String
        Public Property Version As String
        Public Property [Date] As String
        Public Property Dimension As String
    End Class

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Columns are mapped by hand so that only the four designer columns appear, each bound to
        ' the Log property of the same name.
        griglia.AutoGenerateColumns = False
        colName.DataPropertyName = "Name"
        colVersion.DataPropertyName = "Version"
        colData.DataPropertyName = "Date"
        colDimension.DataPropertyName = "Dimension"

        ' Export stays hidden until mlst has been assigned in RunWorkerCompleted.
        cmdButton.Visible = False
        prgBar.Visible = True
        bgWorker.RunWorkerAsync()
    End Sub

    Private Sub bgWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        prgBar.Value = e.ProgressPercentage
    End Sub

    Private Sub bgWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgWorker.DoWork
        Dim lst As New List(Of Log)
        Dim maxlen As Integer
        Dim objColl() As String
        Dim objFile As Log

        Dim sSysDir As String = Space(255)
        ' The API returns the number of characters copied, which is used to cut the padded buffer
        ' down to the real path.
        maxlen = GetSystemDirectory(sSysDir, 255)
        objColl = Directory.GetFiles(sSysDir.Substring(0, maxlen))

        ' Header row marking the start of the system directory section.
        objFile = New Log
        objFile.Name = "SYSTEM32"
        lst.Add(objFile)

        If Not objColl Is Nothing Then
            ' Sorting by full path gives file-name order, since all paths share one folder.
            Array.Sort(objColl)
            For i = 0 To objColl.Length - 1
                Dim s As String = objColl(i)
                ' A file whose info or version can't be read throws and gets no row, but progress
                ' is still reported for it.
                Try
                    Dim info As New FileInfo(s)
                    Dim v = FileVersionInfo.GetVersionInfo(s)
                    objFile = New Log
                    objFile.Name = Path.GetFileName(v.FileName)
                    ' Joined from the four product numbers, so 10, 0, 19041 and 1 give
                    ' "10.0.19041.1".
                    objFile.Version = v.ProductMajorPart.ToString & "." & v.ProductMinorPart.ToString & "." & v.ProductBuildPart & "." & v.ProductPrivatePart.ToString
                    objFile.Date = info.CreationTime.ToString
                    objFile.Dimension = info.Length.ToString
                    v = Nothing
                    lst.Add(objFile)
                Catch ex As Exception

                End Try
                ' Percentage within this directory only: i=49 of 200 files gives 24.5, which CInt
                ' rounds to 24, and the last file stays just under 100.
                bgWorker.ReportProgress(CInt(i / objColl.Length * 100))
            Next
        End If

        objFile = New Log
        maxlen = 255
        Dim sWow64Dir As String = Space(maxlen)

        ' Returns 0 where there is no WOW64 directory, so the whole second section, header
        ' included, is left out.
        maxlen = GetSystemWow64Directory(sWow64Dir, maxlen)
        If maxlen > 0 Then
            sWow64Dir = sWow64Dir.Substring(0, maxlen)
            objColl = Directory.GetFiles(sWow64Dir)

            objFile.Name = "SYSWOW64"
            lst.Add(objFile)
            If Not objColl Is Nothing Then

                Array.Sort(objColl)
                For i = 0 To objColl.Length - 1
                    Dim s As String = objColl(i)
                    Try
                        Dim info As New FileInfo(s)
                        Dim v = FileVersionInfo.GetVersionInfo(s)
                        objFile = New Log
                        objFile.Name = Path.GetFileName(v.FileName)
                        objFile.Version = v.ProductMajorPart.ToString & "." & v.ProductMinorPart.ToString & "." & v.ProductBuildPart & "." & v.ProductPrivatePart.ToString
                        objFile.Date = info.CreationTime.ToString
                        objFile.Dimension = info.Length.ToString
                        v = Nothing
                        lst.Add(objFile)
                    Catch ex As Exception

                    End Try
                    ' Progress restarts from 0 for this second directory.
                    bgWorker.ReportProgress(CInt(i / objColl.Length * 100))

                Next
            End If
        End If
        ' Passed to RunWorkerCompleted through e.Result.
        e.Result = lst
    End Sub
    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        prgBar.Visible = False
        cmdButton.Visible = True
        mlst = CType(e.Result, List(Of Log))
        griglia.DataSource = mlst
    End Sub

    Private Sub cmdButton_Click(sender As Object, e As EventArgs) Handles cmdButton.Click
        Dim sfd As New SaveFileDialog
        With sfd
            .Filter = "File di testo (*.txt)|*.txt"
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .FileName = "Valvano - Lista file SystemDir"
        End With

        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim s As Stream = sfd.OpenFile
            If Not s Is Nothing Then
                Using sw As New StreamWriter(s)
                    For i = 0 To mlst.Count - 1
                        Dim item = mlst.Item(i)
                        ' Header rows have Nothing in the other three properties, which
                        ' concatenate as empty text and give the name followed by three tabs.
                        sw.WriteLine(item.Name & vbTab & item.Version & vbTab & item.Date & vbTab & item.Dimension)
                    Next
                End Using
            End If
        End If
    End Sub
End Class
