' Lets an operator add a new administrator or edit an existing one, including the nine per-area
' access flags. The caller sets edit and id before the form loads. Load rebuilds the access
' checklist and, when editing, copies the matching DataAdmins row into the controls. Save
' validates the input, encodes the checklist with getSelectedAccess, and sends everything through
' Admin.setAdminAccount. The superadmin and select-all checkboxes drive the other permission
' controls through their CheckedChanged handlers.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmAdminInfo
    ''' <summary>
    ''' True means the form edits the row whose "id" equals id. False means it creates a new
    ''' account, which also makes a password mandatory on save.
    ''' </summary>
    Public edit As Boolean
    ''' <summary>
    ''' Compared as text with each row's "id" column, so it must match that column's ToString form
    ''' exactly.
    ''' </summary>
    Public id As String

    ''' <summary>
    ''' Escape closes the form. No other key is handled here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means the instance cannot be shown again; callers need a new
        ' frmAdminInfo each time.
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ico
        ' Runs before the edit branch, because the row loop below looks up checklist items by
        ' their exact captions.
        ClearAccess()
        If edit Then
            If DataAdmins.Rows.Count > 0 Then
                For x = 0 To DataAdmins.Rows.Count - 1
                    ' Only the first row whose id matches is loaded, because Exit For ends the
                    ' scan. If no row matches, the fields stay empty but the label still reads
                    ' "Change Password".
                    If DataAdmins.Rows(x)("id").ToString() = id Then
                        txtFullname.Text = DataAdmins.Rows(x)("fullname").ToString()
                        txtMobile.Text = DataAdmins.Rows(x)("mobilenumber").ToString()
                        txtEmail.Text = DataAdmins.Rows(x)("emailaddress").ToString()
                        txtUsername.Text = DataAdmins.Rows(x)("username").ToString()
                        ' The column text is implicitly converted to Boolean, so it must be
                        ' convertible. If this changes superadmin's state, its handler runs
                        ' immediately and sets the add/edit/delete boxes and select-all. The three
                        ' lines below then assign the row's own values.
                        superadmin.Checked = DataAdmins.Rows(x)("superadmin").ToString()
                        allow_add.Checked = DataAdmins.Rows(x)("allow_add").ToString()
                        allow_edit.Checked = DataAdmins.Rows(x)("allow_edit").ToString()
                        allow_delete.Checked = DataAdmins.Rows(x)("allow_delete").ToString()
                        ' Each flag can only check its item, never uncheck it. Items already
                        ' checked by the superadmin select-all cascade therefore stay checked.
                        If DataAdmins.Rows(x)("allow_tools").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Tools" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        If DataAdmins.Rows(x)("allow_operator").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Operator" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        If DataAdmins.Rows(x)("allow_area").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Area" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        If DataAdmins.Rows(x)("allow_agent").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Agent" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        If DataAdmins.Rows(x)("allow_games").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Games" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        If DataAdmins.Rows(x)("allow_draw").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Draw" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        If DataAdmins.Rows(x)("allow_result").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Result" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        If DataAdmins.Rows(x)("allow_reports").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Reports" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        If DataAdmins.Rows(x)("allow_sales").ToString() Then
                            For y = 0 To checklistbox.Items.Count - 1
                                If checklistbox.Items(y).ToString() = "Access Sales" Then
                                    checklistbox.SetItemCheckState(y, CheckState.Checked)
                                End If
                            Next
                        End If
                        Exit For
                    End If
                Next
            End If
            ' In edit mode the password field becomes optional; see the length checks in
            ' cmdSave_Click.
            lblPassword.Text = "Change Password"
        Else
            lblPassword.Text = "Password"
        End If
    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The checks run in order and stop at the first failure, which shows an error and focuses
        ' the offending field. Nothing is sent until every check passes.
        If txtFullname.Text = "" Then
            XtraMessageBox.Show("Please enter fullname", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFullname.Focus()
        ElseIf txtUsername.Text = "" Then
            XtraMessageBox.Show("Please enter username", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
        ElseIf txtUsername.Text.Length < 4 Then
            XtraMessageBox.Show("Please enter username at least 4 character", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
        ElseIf edit = False And txtPassword.Text.Length = 0 Then
            XtraMessageBox.Show("Please enter password", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
        ElseIf txtPassword.Text.Length > 0 And txtPassword.Text.Length < 4 Then
            XtraMessageBox.Show("Please enter password at least 4 character", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
        Else
            Dim Result As DialogResult = XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result = DialogResult.Yes Then

                ' hideLoading is called on both the connected and disconnected branches, so the
                ' indicator is always cleared after the connection check.
                showLoading()

                If IsConnectionAvailable() = True Then

                    ' The permission checkboxes are passed as CheckState values, and the nine area
                    ' flags as the single string built by getSelectedAccess.
                    Dim jsonObject = Admin.setAdminAccount(edit, id, txtFullname.Text, txtMobile.Text, txtEmail.Text,
                                                  txtUsername.Text, txtPassword.Text, superadmin.CheckState,
                                                  allow_add.CheckState, allow_edit.CheckState, allow_delete.CheckState, getSelectedAccess())
                    hideLoading()
                    ' When the call returns Nothing, no message is shown and the form stays open.
                    If jsonObject IsNot Nothing Then
                        If JsonToken(jsonObject, "status") = "OK" Then
                            ' The dashboard's admin list is reloaded before the success message
                            ' appears. The form is not closed, so further saves reuse the same
                            ' edit and id.
                            MainDashboard.LoadAdminAccount(False)
                            XtraMessage(JsonToken(jsonObject, "message"), MessageBoxIcon.Information)
                        Else
                            XtraMessage(JsonToken(jsonObject, "message"), MessageBoxIcon.Error)
                        End If
                    End If
                Else
                    hideLoading()
                    DevExpress.XtraEditors.XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The captions added here are the only keys shared by Load, getSelectedAccess and the
    ''' select-all handler. Renaming one means changing the matching string in each of those places.
    ''' </summary>
    Sub ClearAccess()
        checklistbox.Items.Clear()
        checklistbox.Items.Add("Access Tools")
        checklistbox.Items.Add("Access Operator")
        checklistbox.Items.Add("Access Area")
        checklistbox.Items.Add("Access Agent")
        checklistbox.Items.Add("Access Games")
        checklistbox.Items.Add("Access Draw")
        checklistbox.Items.Add("Access Result")
        checklistbox.Items.Add("Access Reports")
        checklistbox.Items.Add("Access Sales")
    End Sub

    ''' <summary>
    ''' Walks the checklist in display order and appends one "allow_x=1," or "allow_x=0," pair for
    ''' each recognised caption, leaving a trailing comma. With only Tools and Sales checked, the
    ''' result is "allow_tools=1,allow_operator=0,…,allow_sales=1,". An empty list gives "".
    ''' </summary>
    Function getSelectedAccess()
        Dim str As String = ""
        Dim x As Integer = 0
        For x = 0 To checklistbox.Items.Count - 1
            If checklistbox.GetItemChecked(x) Then
                If checklistbox.Items(x).ToString = "Access Tools" Then
                    str &= "allow_tools=1,"
                End If
                If checklistbox.Items(x).ToString = "Access Operator" Then
                    str &= "allow_operator=1,"
                End If
                If checklistbox.Items(x).ToString = "Access Area" Then
                    str &= "allow_area=1,"
                End If
                If checklistbox.Items(x).ToString = "Access Agent" Then
                    str &= "allow_agent=1,"
                End If
                If checklistbox.Items(x).ToString = "Access Games" Then
                    str &= "allow_games=1,"
                End If
                If checklistbox.Items(x).ToString = "Access Draw" Then
                    str &= "allow_draw=1,"
                End If
                If checklistbox.Items(x).ToString = "Access Result" Then
                    str &= "allow_result=1,"
                End If
                If checklistbox.Items(x).ToString = "Access Reports" Then
                    str &= "allow_reports=1,"
                End If
                If checklistbox.Items(x).ToString = "Access Sales" Then
                    str &= "allow_sales=1,"
                End If
            Else
                ' Unchecked items are still written out with 0, so every recognised area appears
                ' in the string whether or not it is granted.
                If checklistbox.Items(x).ToString = "Access Tools" Then
                    str &= "allow_tools=0,"
                End If
                If checklistbox.Items(x).ToString = "Access Operator" Then
                    str &= "allow_operator=0,"
                End If
                If checklistbox.Items(x).ToString = "Access Area" Then
                    str &= "allow_area=0,"
                End If
                If checklistbox.Items(x).ToString = "Access Agent" Then
                    str &= "allow_agent=0,"
                End If
                If checklistbox.Items(x).ToString = "Access Games" Then
                    str &= "allow_games=0,"
                End If
                If checklistbox.Items(x).ToString = "Access Draw" Then
                    str &= "allow_draw=0,"
                End If
                If checklistbox.Items(x).ToString = "Access Result" Then
                    str &= "allow_result=0,"
                End If
                If checklistbox.Items(x).ToString = "Access Reports" Then
                    str &= "allow_reports=0,"
                End If
                If checklistbox.Items(x).ToString = "Access Sales" Then
                    str &= "allow_sales=0,"
                End If
            End If
        Next
        Return str
    End Function

    ''' <summary>
    ''' Sets every checklist item to match the select-all box. The superadmin handler also triggers
    ''' this whenever it changes select_all_access.Checked.
    ''' </summary>
    Private Sub select_all_access_CheckedChanged(sender As Object, e As EventArgs) Handles select_all_access.CheckedChanged
        Dim x As Integer = 0
        For x = 0 To checklistbox.Items.Count - 1
            If select_all_access.Checked Then
                checklistbox.SetItemCheckState(x, CheckState.Checked)
            Else
                checklistbox.SetItemCheckState(x, CheckState.Unchecked)
            End If
        Next
    End Sub

    Private Sub superadmin_CheckedChanged(sender As Object, e As EventArgs) Handles superadmin.CheckedChanged
        ' Granting superadmin checks add, edit, delete and select-all (which in turn checks every
        ' area). It then makes all of these read-only so they cannot be changed while superadmin
        ' is on.
        If superadmin.Checked Then
            superadmin.Properties.Appearance.Font = New Font("Segoe UI Semibold", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            superadmin.ForeColor = Color.ForestGreen
            allow_add.Checked = True
            allow_edit.Checked = True
            allow_delete.Checked = True
            select_all_access.Checked = True
            allow_add.ReadOnly = True
            allow_edit.ReadOnly = True
            allow_delete.ReadOnly = True
            select_all_access.ReadOnly = True
            checklistbox.ReadOnly = True
        Else
            ' Revoking superadmin clears every permission, not just the locks. Clearing select-all
            ' in turn unchecks every area, so the operator must grant rights again one by one.
            superadmin.Properties.Appearance.Font = New Font("Segoe UI", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            superadmin.ForeColor = Color.FromArgb(80, 80, 80)
            allow_add.Checked = False
            allow_edit.Checked = False
            allow_delete.Checked = False
            select_all_access.Checked = False
            allow_add.ReadOnly = False
            allow_edit.ReadOnly = False
            allow_delete.ReadOnly = False
            select_all_access.ReadOnly = False
            checklistbox.ReadOnly = False
        End If
    End Sub
End Class
