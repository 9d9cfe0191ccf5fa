Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

''' <summary>
''' Downloads an update package and hands it to a separate updater program. Callers set txtversion
''' and txtUpdateUrl. Load wires the WebClient events and enables Timer1, whose single tick calls
''' StartDownload once the form has loaded. StartDownload stops the application if another copy of
''' the process is running, then saves the file under UpdateVersion. Progress events drive the label
''' and bar. A successful completion writes the paths to UpdateInfo.txt and starts
''' SystemUpdater.exe.
''' </summary>
Public Class frmUpdater
    ''' <summary>
    ''' Both must be set before Timer1 first ticks; the last "/" segment of txtUpdateUrl names the
    ''' saved file.
    ''' </summary>
    Public txtversion, txtUpdateUrl As String

    Private client As New Net.WebClient()
    ''' <summary>
    ''' Created on demand in StartDownload; UpdateInfo.txt is also written into this folder.
    ''' </summary>
    Private ArchivedLocation As String = Application.StartupPath & "\UpdateVersion\"
    ''' <summary>
    ''' Set by StartDownload and read by the completion handler, so it is only valid after a
    ''' download has begun.
    ''' </summary>
    Private txtDownloadLocation As String

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If

        Return False
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DevloadIcons(Me)
        LoadCustomFonts()

        AddHandler client.DownloadProgressChanged, AddressOf client_ProgressChanged
        AddHandler client.DownloadFileCompleted, AddressOf client_DownloadCompleted
        Timer1.Enabled = True
    End Sub
    Public Sub StartDownload()

        ' The count includes this process, so a value above 1 means another instance exists; End
        ' then terminates the application immediately.
        If Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("There are another application instance running, make sure all " & GlobalCompanyName & " system are completely closed then try again.", "Update error occured", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        If Not IO.Directory.Exists(ArchivedLocation) Then IO.Directory.CreateDirectory(ArchivedLocation)

        ' For "files/v2/pkg.zip" the target becomes "...\UpdateVersion\pkg.zip". A URL ending in
        ' "/" gives an empty name, leaving only the folder path.
        txtDownloadLocation = ArchivedLocation & txtUpdateUrl.Split("/"c)(txtUpdateUrl.Split("/"c).Length - 1)

        ' Returns at once; progress and completion arrive through the handlers attached in Load.
        client.DownloadFileAsync(New Uri(txtUpdateUrl), txtDownloadLocation)

    End Sub


    Private Sub client_ProgressChanged(sender As Object, e As Net.DownloadProgressChangedEventArgs)
        ' Example: 512 of 2048 bytes gives 25, shown as "Downloading 25%". Truncation keeps 99.9
        ' at 99, so 100 appears only when every byte has arrived.
        Dim bytesReceived As Double = Double.Parse(e.BytesReceived.ToString())
        Dim fileSize As Double = Double.Parse(e.TotalBytesToReceive.ToString())

        ' Without a content length the total is unknown (-1), and the bar stays at 0.
        Dim percentComplete As Double = If(fileSize > 0, bytesReceived / fileSize * 100, 0)
        Label1.Text = "Downloading " & Integer.Parse(Math.Truncate(percentComplete).ToString()) & "%"
        ProgressBar1.Value = Integer.Parse(Math.Truncate(percentComplete).ToString())
    End Sub
    Private Sub client_DownloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' A failed download is not handed to the updater.
        If e.Error IsNot Nothing Then XtraMessage(e.Error.Message, MessageBoxIcon.Error) : Return
        Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

        Dim SetLocationForUpdateTxtFile As String = Application.StartupPath & "\UpdateVersion\UpdateInfo.txt"
        ' The writer below appends, so deleting first leaves the file with exactly one line.
        If IO.File.Exists(SetLocationForUpdateTxtFile) Then IO.File.Delete(SetLocationForUpdateTxtFile)

        Dim sw As IO.StreamWriter = Nothing
        sw = New IO.StreamWriter(SetLocationForUpdateTxtFile, True)
        ' The line is pipe-separated: executable file name, its folder, the downloaded package
        ' path, then the version.
        sw.WriteLine(IO.Path.GetFileName(executingAssembly.Location) & "|" & IO.Path.GetDirectoryName(executingAssembly.Location) & "|" & txtDownloadLocation & "|" & txtversion)
        sw.Close()
        ' Started without waiting; this form stays open after launching the updater.
        Process.Start(Application.StartupPath & "\SystemUpdater.exe")
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping on the first tick makes the timer a one-shot delay before StartDownload.
        Timer1.Stop()
        Timer1.Enabled = False
        StartDownload()
    End Sub
End Class
