' Lists, adds, renames and deletes municipal records through the Area service, showing them in a
' DevExpress grid. The form's editing state is held in two fields, mode and muncode. They stay
' "add" and empty until the edit menu item loads the focused row. cmdSave then passes that mode
' and code to Area.SetMunicipal. A successful save or delete resets the state and rebuilds the
' grid from DataMunicipal instead of calling FetchMunicipal, while load and refresh fetch again.
' Escape cancels an edit, or closes the form when nothing is being edited.
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json.Linq

Public Class frmMunicipal
    ''' <summary>
    ''' These two change together: "add" pairs with an empty code, and "edit" pairs with the code of
    ''' the row chosen in context_edit_Click.
    ''' </summary>
    Dim mode As String = "add", muncode As String = ""

    ''' <summary>
    ''' Nothing is assigned to the return value, so the function returns False for every key, Escape
    ''' included.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If (keyData = Keys.Escape) Then
            ' While editing, Escape restores the same blank add state that a successful save sets,
            ' including removing the green button highlight.
            If mode = "edit" Then
                mode = "add" : muncode = ""
                txtMunicipal.Text = ""
                txtMunicipal.Focus()
                Gridview1.ClearSelection()
                cmdSave.BackColor = Nothing
            Else
                Me.Close()
            End If
        End If
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        DevloadIcons(Me)
        cmdSave.BackColor = Nothing
        LoadData(True)
    End Sub
    ''' <summary>
    ''' With fetch True the rows come from Area.FetchMunicipal; with False the cached DataMunicipal
    ''' is reused. A Nothing or empty table shows the no-record message instead.
    ''' </summary>
    Public Sub LoadData(fetch As Boolean)
        Call showLoading()
        Try
            Dim dt As DataTable = If(fetch, Area.FetchMunicipal(), DataMunicipal)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    LoadXtraGridFixed(dt, Em, Gridview1)
                    ' Every column is hidden first, so only muncode and municipal are shown after
                    ' formatting, with the code centred at width 50.
                    For x As Integer = 0 To Gridview1.Columns.Count - 1
                        Gridview1.Columns(x).Visible = False
                    Next
                    XtraFormatColumn("muncode", "Code", Gridview1)
                    XtraFormatColumn("municipal", "Municipal", Gridview1)
                    XgridColAlign({"muncode"}, Gridview1, DevExpress.Utils.HorzAlignment.Center)
                    XgridColWidth({"muncode"}, Gridview1, 50)
                Else
                    XtragridNoRecord(NoDataRecords(), Em, Gridview1)
                End If
            Else
                XtragridNoRecord(NoDataRecords(), Em, Gridview1)
            End If
        Catch ex As Exception
            ' The Catch does not exit, so hideLoading runs again after the Try block when an
            ' exception occurs.
            Call hideLoading() : MsgBox(ex.ToString)
        End Try
        Call hideLoading()
    End Sub
    Private Sub context_delete_Click(sender As Object, e As EventArgs) Handles context_delete.Click
        ' Deleting needs globalAllowDelete. After that, an empty grid or a focused row without a
        ' muncode ends the method without a message.
        If Not globalAllowDelete Then XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        If Gridview1.RowCount = 0 Then Exit Sub
        If Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "muncode") Is Nothing Then Exit Sub
        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Call showLoading()
            If IsConnectionAvailable() Then
                Dim muncode As String = Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "muncode").ToString()
                Dim jsonstring As JObject = Area.DeleteMunicipal(muncode)
                Call hideLoading()
                ' If the response is Nothing, the loading indicator is already hidden, but no
                ' message is shown.
                If jsonstring IsNot Nothing Then
                    Call hideLoading()
                    If JsonToken(jsonstring, "status") = "OK" Then
                        Call LoadData(False)
                        XtraMessage(JsonToken(jsonstring, "message"), MessageBoxIcon.Information)
                    Else
                        XtraMessage(JsonToken(jsonstring, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                Call hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub context_refresh_Click(sender As Object, e As EventArgs) Handles context_refresh.Click
        Call LoadData(True)
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Only an exactly empty name is rejected; a name of spaces passes this check.
        If txtMunicipal.Text = "" Then
            XtraMessageBox.Show("Please enter municipal name", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMunicipal.Focus() : Exit Sub
        End If
        Call showLoading()
        If IsConnectionAvailable() Then
            ' In add mode the code sent is the empty string; in edit mode it is the code taken
            ' from the grid row.
            Dim jsonstring As JObject = Area.SetMunicipal(mode, muncode, txtMunicipal.Text)
            Call hideLoading()
            If jsonstring IsNot Nothing Then
                Call hideLoading()
                If JsonToken(jsonstring, "status") = "OK" Then
                    mode = "add" : muncode = ""
                    txtMunicipal.Text = ""
                    txtMunicipal.Focus()
                    Gridview1.ClearSelection()
                    cmdSave.BackColor = Nothing
                    Call LoadData(False)
                Else
                    XtraMessage(JsonToken(jsonstring, "message"), MessageBoxIcon.Error)
                End If
            End If
        Else
            Call hideLoading()
            XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' The Nothing check also covers an empty grid, because no row cell value is found there.
    ''' </summary>
    Private Sub context_edit_Click(sender As Object, e As EventArgs) Handles context_edit.Click
        If Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "muncode") Is Nothing Then Exit Sub
        muncode = Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "muncode").ToString()
        txtMunicipal.Text = Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "municipal").ToString
        ' The light green button marks edit mode until a save succeeds or Escape is pressed.
        cmdSave.BackColor = Color.FromArgb(192, 255, 192)
        mode = "edit"
    End Sub

End Class
