' Maintains the barangays of a chosen municipal. A municipal lookup drives a grid of that
' municipal's barangays, and one text box with a Save button adds a new barangay or renames the
' one picked for editing. The mode and brgycode fields hold the shared state: the edit menu item
' sets them from the focused grid row, and Escape or any successful save puts them back to add
' with an empty code. Saves and deletes run only after a connection check, and an OK status
' reloads the grid from the cached barangay table.
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq
Imports System.Data.OleDb


Public Class frmBarangay
    ''' <summary>
    ''' Either "add" or "edit". It is passed to SetBarangay together with brgycode, which stays
    ''' empty in add mode.
    ''' </summary>
    Dim mode As String = "add"
    Dim brgycode As String = ""
    ''' <summary>
    ''' In edit mode, Escape cancels the edit by clearing the chosen code, the name box and the Save
    ''' highlight. In add mode, Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If (keyData = Keys.Escape) Then
            If mode = "edit" Then
                mode = "add"
                brgycode = ""

                txtBarangay.Text = ""

                txtBarangay.Focus()
                Gridview1.ClearSelection()


                cmdSave.BackColor = Nothing
            Else
                Me.Close()
            End If

        End If
    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        DevloadIcons(Me)
        cmdSave.BackColor = Nothing

        ' The municipal table is fetched only while it is still Nothing, so later opens of the
        ' form reuse it.
        If DataMunicipal Is Nothing Then FetchMunicipal()
        LoadToLookupEdit(DataMunicipal, "municipal", "Municipal", "", txtMunicipal, grid_municipal)
        LoadData()

    End Sub

    Private Sub txtMunicipal_EditValueChanged(sender As Object, e As EventArgs) Handles txtMunicipal.EditValueChanged
        LoadData()
    End Sub
    Sub LoadData()
        ' Nothing is loaded until a municipal is chosen, so the grid keeps whatever it last
        ' showed.
        If txtMunicipal.Text = "" Then Exit Sub
        Call showLoading()

        Try
            If DataBarangay Is Nothing Then FetchBarangay()

            If DataBarangay.Rows.Count > 0 Then
                ' Keeps only the rows whose muncode equals the lookup's value. When no row
                ' matches, CopyToDataTable throws, and the Catch below shows the no-record view.
                Dim dt As DataTable = DataBarangay.Select("muncode = '" & txtMunicipal.EditValue & "'").CopyToDataTable
                If dt.Rows.Count > 0 Then
                    LoadXtraGridFixed(dt, Em, Gridview1)

                    ' Every column is hidden first, so only the code and name columns formatted
                    ' next end up visible.
                    For i = 0 To Gridview1.Columns.Count - 1
                        Gridview1.Columns(i).Visible = False
                    Next

                    XtraFormatColumn("brgycode", "Code", Gridview1)
                    XtraFormatColumn("barangay", "Barangay", Gridview1)
                    XgridColAlign(New String() {"brgycode"}, Gridview1, DevExpress.Utils.HorzAlignment.Center)
                    XgridColWidth(New String() {"brgycode"}, Gridview1, 80)

                Else
                    XtragridNoRecord(NoDataRecords, Em, Gridview1)
                End If
            Else
                XtragridNoRecord(NoDataRecords, Em, Gridview1)
            End If
        Catch ex As Exception
            XtragridNoRecord(NoDataRecords, Em, Gridview1)
            hideLoading()
        End Try
        Call hideLoading()
    End Sub

    Private Sub context_delete_Click(sender As Object, e As EventArgs) Handles context_delete.Click
        ' Deletion is checked in this order: the global delete permission, a focused row with a
        ' code, a Yes answer, and a network connection.
        If globalAllowDelete = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Gridview1.RowCount = 0 Then Exit Sub
        If Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "brgycode") Is Nothing Then Exit Sub
        Select Case XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case DialogResult.Yes
                Call showLoading()



                If IsConnectionAvailable() = True Then

                    Dim v As String = Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "brgycode").ToString
                    Dim o As JObject = DeleteBarangay(v)


                    Call hideLoading()
                    If o IsNot Nothing Then
                        Call hideLoading()

                        ' On an OK status the grid is reloaded before the server's message is
                        ' shown. Any other status shows the message as an error and leaves the
                        ' grid unchanged.
                        If JsonToken(o, "status") = "OK" Then
                            LoadData()
                            XtraMessage(JsonToken(o, "message"), MessageBoxIcon.Information)
                        Else
                            XtraMessage(JsonToken(o, "message"), MessageBoxIcon.Error)
                        End If
                    End If
                Else
                    Call hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If




        End Select
    End Sub

    Private Sub context_refresh_Click(sender As Object, e As EventArgs) Handles context_refresh.Click
        LoadData()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If txtMunicipal.Text = "" Then
            XtraMessageBox.Show("Please select municipal", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMunicipal.Focus()
            Exit Sub
        End If

        If txtBarangay.Text = "" Then
            XtraMessageBox.Show("Please enter barangay name", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBarangay.Focus()
            Exit Sub
        End If
        Call showLoading()


        If IsConnectionAvailable() = True Then
            ' In add mode brgycode is empty. In edit mode it carries the code that the edit menu
            ' item took from the grid.
            Dim o As JObject = SetBarangay(mode, brgycode, txtMunicipal.EditValue, txtBarangay.Text)
            Call hideLoading()
            If o IsNot Nothing Then
                Call hideLoading()

                If JsonToken(o, "status") = "OK" Then
                    ' A successful save performs the same reset as Escape, so the next Save adds a
                    ' new barangay.
                    mode = "add"
                    brgycode = ""
                    txtBarangay.Text = ""

                    txtBarangay.Focus()
                    Gridview1.ClearSelection()


                    cmdSave.BackColor = Nothing

                    LoadData()
                Else
                    XtraMessage(JsonToken(o, "message"), MessageBoxIcon.Error)
                End If
            End If
        Else
            Call hideLoading()
            XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub context_edit_Click(sender As Object, e As EventArgs) Handles context_edit.Click
        If Gridview1.RowCount = 0 Then Exit Sub
        If Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "brgycode") Is Nothing Then Exit Sub
        brgycode = Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "brgycode").ToString
        txtBarangay.Text = Gridview1.GetRowCellValue(Gridview1.FocusedRowHandle, "barangay").ToString


        ' The tinted Save button marks edit mode. Each return to add mode sets the colour back to
        ' Nothing.
        cmdSave.BackColor = Color.FromArgb(&HFFC0FFC0)
        mode = "edit"
    End Sub
End Class
