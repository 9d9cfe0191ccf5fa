Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid

''' <summary>
''' Lets the user pick a .config file and passes its path to CreateConnectionFile to activate the
''' system. A path reaches txtFilename only through BrowseFile, which runs from the text box's
''' button or a double-click and stores the path after the file opens for reading. cmdConfirm_Click
''' rejects an empty box, asks for confirmation, and closes the form only when CreateConnectionFile
''' returns True. On False the form stays open so another file can be tried.
''' </summary>
Public Class frmConfigFile


    ''' <summary>
    ''' Escape closes the form. Every key, Escape included, returns False, so it is not marked as
    ''' handled here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If

        Return False
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Once closed, the instance is disposed and cannot be shown again; a new form must be
        ' created.
        Me.Dispose()
    End Sub
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ExtractIcon()
        DevloadIcons(Me)
    End Sub

    Private Sub cmdConfirm_Click(sender As Object, e As EventArgs) Handles cmdConfirm.Click
        ' Only an exactly empty string is rejected; a path of spaces still goes on to confirmation
        ' and CreateConnectionFile.
        If txtFilename.Text = "" Then
            XtraMessage("Please browse system configuration file to activate dashboard", MessageBoxIcon.Error)
            txtFilename.Focus()
        Else
            If XtraMessageBox.Show("Are you sure you want to continue?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Only a True result closes the form, and the message tells the user to reopen the
                ' system.
                If CreateConnectionFile(txtFilename.Text) = True Then
                    XtraMessageBox.Show("System successfully activate! Please re-open system", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Else
                    XtraMessageBox.Show("Invalid config file configuration!", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    Private Sub txtFilename_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles txtFilename.ButtonClick
        BrowseFile()
    End Sub

    Private Sub txtFilename_DoubleClick(sender As Object, e As EventArgs) Handles txtFilename.DoubleClick
        BrowseFile()
    End Sub

    Private Sub BrowseFile()

        Dim file1 As New OpenFileDialog
        ' With single selection, FileNames holds at most one path, so the loop below runs once at
        ' most.
        file1.Multiselect = False
        file1.Filter = "Config File (*.config)|*.config"
        file1.Title = "Config File Browser"
        Dim result As System.Windows.Forms.DialogResult
        Dim stream As System.IO.FileStream
        Dim filePath As String
        result = file1.ShowDialog()
        If result = System.Windows.Forms.DialogResult.OK Then
            For Each filePath In file1.FileNames
                Dim fileSize As UInt32 = 0
                Try
                    ' Opening the file for reading checks that it can be read before its path is
                    ' stored. If opening throws, txtFilename keeps its previous value.
                    stream = New System.IO.FileStream(filePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    fileSize = stream.Length
                    stream.Close()

                    txtFilename.Text = filePath
                Catch ex As System.Security.SecurityException
                    ' The user lacks appropriate permissions to read files, discover paths, etc.
                    System.Windows.Forms.MessageBox.Show("Security error. Please contact your administrator for details.\n\n" & "Error message: " & ex.Message & "\n\n" & "Details (send to Support):\n\n" & ex.StackTrace)
                Catch ex As Exception
                    ' The shown name starts at the last backslash, so "C:\cfg\app.config" appears
                    ' as "\app.config".
                    System.Windows.Forms.MessageBox.Show("Cannot display the image: " & filePath.Substring(filePath.LastIndexOf("\"c)) & ". You may not have permission to read the file, or " & "it may be corrupt." & vbLf & vbLf & "Reported error: " & ex.Message)
                End Try
            Next filePath
        End If

    End Sub
End Class
