' Dashboard admin accounts (J12-J16) on tabAdmin and app admin accounts (J18-J21) in frmAppAdminAccount.
Public Class AdminTests

    ''' <summary>Root signed in with the dashboard open on the admin tab.</summary>
    Private Shared Function AdminTab() As MainDashboard
        SignInRoot()
        Return OpenTab(Function(x) x.cmdAdminDashboard)
    End Function

    ''' <summary>frmAdminInfo as the toolbar/row menu opens it, shown without blocking.</summary>
    Private Shared Function AdminInfo(edit As Boolean, id As String) As frmAdminInfo
        ' Clearing the default instance makes the next read of My.Forms build a fresh
        ' frmAdminInfo. This way the edit flag, the id and any typed values from an earlier call
        ' or test never carry over.
        telnotec.My.MyProject.Forms.frmAdminInfo = Nothing
        Dim f = telnotec.My.MyProject.Forms.frmAdminInfo
        ' Both values are set before Show. The edit-mode assertions rely on the fields already
        ' being filled once the form is shown.
        f.edit = edit
        f.id = id
        ' Show, not ShowDialog, so the call returns at once and the caller can type into fields
        ' and click Save on the same thread.
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Scans every grid row and focuses the one whose username matches. With duplicates the last
    ''' match wins. With no match, the focused row is left as it was.
    ''' </summary>
    Private Shared Sub Focus(d As MainDashboard, username As String)
        For r = 0 To d.grid_admin.RowCount - 1
            If d.grid_admin.GetRowCellValue(r, "username").ToString() = username Then d.grid_admin.FocusedRowHandle = r
        Next
    End Sub

    <Fact>
    Public Sub AdminListShowsTheAccountsAndSearchFiltersIt()
        Dim d = AdminTab()
        OnUi(Sub()
                 ' An empty id with False adds a second account straight through Admin, bypassing
                 ' the dialog. The refresh click then loads it into the grid before the rows are
                 ' counted.
                 Admin.setAdminAccount(False, "", "Clerk Two", "0917", "c2@example.com", "clerk2", "clerkpass", False, False, False, False, "")
                 d.sub_admin_refresh.PerformClick()
                 ' Two rows: the signed-in root account plus the one just added.
                 Assert.Equal(2, d.grid_admin.RowCount)
                 Assert.Equal("Active", d.grid_admin.GetRowCellValue(0, "status"))
                 Assert.Equal("Username", d.grid_admin.Columns("username").Caption)
                 Assert.Equal("Last Login", d.grid_admin.Columns("datelog").Caption)
                 ' The mobile number column exists in the grid but is hidden.
                 Assert.False(d.grid_admin.Columns("mobilenumber").Visible)
                 ' Only Text is set and no button is clicked, so the filter is expected to run as
                 ' the text changes.
                 d.txtSearchAdmin.Text = "clerk"
                 Assert.Equal(1, d.grid_admin.RowCount)
                 Assert.Equal("Clerk Two", d.grid_admin.GetRowCellValue(0, "fullname"))
                 ' A quote in the search must not break filtering; it simply matches no account.
                 d.txtSearchAdmin.Text = "o'brien"
                 Assert.Equal(0, d.grid_admin.RowCount)
                 ' A search of only a space brings both rows back.
                 d.txtSearchAdmin.Text = " "
                 Assert.Equal(2, d.grid_admin.RowCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddAndEditAnAdminThroughTheInfoDialog()
        Dim d = AdminTab()
        OnUi(Sub()
                 ' Add mode: edit is False and there is no id yet.
                 Dim f = AdminInfo(False, "")
                 f.txtFullname.Text = "Clerk One"
                 f.txtMobile.Text = "09170001111"
                 f.txtEmail.Text = "clerk@example.com"
                 f.txtUsername.Text = "clerk"
                 f.txtPassword.Text = "clerkpass"
                 ' Only allow_edit and list item 1 are ticked. The edit reload later checks that
                 ' these come back, with allow_add and item 0 still off.
                 f.allow_edit.Checked = True
                 f.checklistbox.SetItemChecked(1, True)
                 ' After a successful add the dialog stays open. The dashboard grid already shows
                 ' the new row without a refresh click.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Account added.", LastMessage())
                 Assert.True(f.Visible)
                 Assert.Equal(2, d.grid_admin.RowCount)
                 f.Close()
                 Focus(d, "clerk")
                 ' The id is read from the focused grid row so the same account can be reopened in
                 ' edit mode.
                 Dim id = d.grid_admin.GetRowCellValue(d.grid_admin.FocusedRowHandle, "id").ToString()
                 f = AdminInfo(True, id)
                 Assert.Equal("Clerk One", f.txtFullname.Text)
                 Assert.Equal("clerk@example.com", f.txtEmail.Text)
                 Assert.True(f.allow_edit.Checked)
                 Assert.False(f.allow_add.Checked)
                 Assert.True(f.checklistbox.GetItemChecked(1))
                 Assert.False(f.checklistbox.GetItemChecked(0))
                 ' In edit mode the password label reads Change Password.
                 Assert.Equal("Change Password", f.lblPassword.Text)
                 f.txtFullname.Text = "Clerk Uno"
                 f.superadmin.Checked = True
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Account updated.", LastMessage())
                 f.Close()
                 Focus(d, "clerk")
                 Dim r = d.grid_admin.FocusedRowHandle
                 Assert.Equal("Clerk Uno", d.grid_admin.GetRowCellValue(r, "fullname"))
                 ' allow_sales was never ticked directly; it reads True because superadmin was
                 ' checked before this save.
                 Assert.Equal(True, d.grid_admin.GetRowCellValue(r, "allow_sales"))
                 ' The e-mail, left untouched during the edit, is checked in DataAdmins itself
                 ' rather than through the grid.
                 Assert.Equal("clerk@example.com", DataAdmins.Select("username='clerk'")(0)("emailaddress"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AdminDialogRefusesMissingOrShortFieldsAndSuperAdminLocksTheRights()
        AdminTab()
        OnUi(Sub()
                 Dim f = AdminInfo(False, "")
                 ' Checks run in a fixed order, and each step fixes one field to reach the next
                 ' message. The order is fullname, username length ("abc" is 3, under the minimum
                 ' of 4), password present, password length, and finally whether the username is
                 ' free.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter fullname", LastMessage())
                 f.txtFullname.Text = "Clerk"
                 f.txtUsername.Text = "abc"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter username at least 4 character", LastMessage())
                 f.txtUsername.Text = "root"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter password", LastMessage())
                 f.txtPassword.Text = "abc"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter password at least 4 character", LastMessage())
                 f.txtPassword.Text = "secret1"
                 f.cmdSave.PerformClick()
                 ' "root" passes the length check but belongs to the existing account, so the save
                 ' is refused with a plain message rather than an error message.
                 Assert.Equal("Message: Username root is already taken.", LastMessage())
                 ' Ticking superadmin checks add, edit and delete, checks all 9 list items and
                 ' makes the list read-only. Unticking it leaves add off, the list editable and
                 ' nothing checked.
                 f.superadmin.Checked = True
                 Assert.True(f.allow_add.Checked AndAlso f.allow_edit.Checked AndAlso f.allow_delete.Checked AndAlso f.checklistbox.ReadOnly)
                 Assert.Equal(9, f.checklistbox.CheckedItems.Count)
                 f.superadmin.Checked = False
                 Assert.False(f.allow_add.Checked OrElse f.checklistbox.ReadOnly)
                 Assert.Equal(0, f.checklistbox.CheckedItems.Count)
                 f.Close()
                 ' None of the refused saves added a row; only root is stored.
                 Assert.Equal(1, DataAdmins.Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub BlockUnblockAndDeleteAnAdmin()
        Dim d = AdminTab()
        OnUi(Sub()
                 Admin.setAdminAccount(False, "", "Clerk Two", "", "", "clerk2", "clerkpass", False, False, False, False, "")
                 d.sub_admin_refresh.PerformClick()
                 ' Root is the signed-in account, so trying to block it is refused.
                 Focus(d, "root")
                 Assert.Equal("Block Admin", d.context_block_admin.Text)
                 d.context_block_admin.PerformClick()
                 Assert.Equal("Error Message: Blocking own account is not allowed!", LastMessage())
                 Focus(d, "clerk2")
                 ' The block dialog is filled in and shown directly. accountid comes from the
                 ' focused row, and mode is "admin" here against "agent" in the agents tests.
                 Dim b = telnotec.My.MyProject.Forms.frmBlockAccount
                 b.accountid = d.grid_admin.GetRowCellValue(d.grid_admin.FocusedRowHandle, "id").ToString()
                 b.fullname = "Clerk Two"
                 b.mode = "admin"
                 b.Show()
                 b.txtBlockDesc.Text = "On leave"
                 b.btnConfirmBlock.PerformClick()
                 Assert.Equal("Message: Clerk Two has been blocked.", LastMessage())
                 ' A confirmed block disposes the dialog.
                 Assert.True(b.IsDisposed)
                 ' Focus is set again by username after each change instead of reusing an earlier
                 ' row handle.
                 Focus(d, "clerk2")
                 Assert.Equal("Blocked", d.grid_admin.GetRowCellValue(d.grid_admin.FocusedRowHandle, "status"))
                 ' For a blocked account the same menu item reads Unblock Admin, and clicking it
                 ' unblocks with no dialog.
                 Assert.Equal("Unblock Admin", d.context_block_admin.Text)
                 d.context_block_admin.PerformClick()
                 Assert.Equal("Message: Clerk Two has been unblocked.", LastMessage())
                 Focus(d, "clerk2")
                 Assert.Equal("Active", d.grid_admin.GetRowCellValue(d.grid_admin.FocusedRowHandle, "status"))
                 ' Answer is the reply the delete confirmation receives. No leaves both rows in
                 ' place; Yes then deletes clerk2.
                 Answer = DialogResult.No
                 d.context_delete_admin.PerformClick()
                 Assert.Equal(2, d.grid_admin.RowCount)
                 Answer = DialogResult.Yes
                 d.context_delete_admin.PerformClick()
                 Assert.Equal("Message: Account deleted.", LastMessage())
                 Assert.Equal(1, d.grid_admin.RowCount)
                 Assert.Equal("root", d.grid_admin.GetRowCellValue(0, "username"))
             End Sub)
    End Sub

    ''' <summary>The app admin window as the Admin menu opens it.</summary>
    Private Shared Function AppAdmins() As frmAppAdminAccount
        ' f is assigned inside the lambda run on the UI thread and returned afterwards, so it has
        ' to be a local the lambda captures.
        Dim f As frmAppAdminAccount = Nothing
        OnUi(Sub()
                 ' The dashboard is shown first so that clicking its cmdAdminApp item opens the
                 ' default frmAppAdminAccount that is read next.
                 Dashboard().Show()
                 Dashboard().cmdAdminApp.PerformClick()
                 f = telnotec.My.MyProject.Forms.frmAppAdminAccount
             End Sub)
        Return f
    End Function

    <Fact>
    Public Sub AppAdminsAreListedAddedEditedAndDeleted()
        SignInRoot()
        Dim f = AppAdmins()
        OnUi(Sub()
                 Assert.True(f.Visible)
                 ' Two app admins, with appadmin in the first row.
                 Assert.Equal(2, f.gridview1.RowCount)
                 Assert.Equal("appadmin", f.gridview1.GetRowCellValue(0, "username"))
                 Assert.Equal("Account Name", f.gridview1.Columns("fullname").Caption)
                 Dim i = telnotec.My.MyProject.Forms.frmAppAdminInfo
                 i.mode = "add"
                 i.Show()
                 i.txtFullname.Text = "Rosa Cruz"
                 i.txtMobile.Text = "09175550000"
                 ' A space in the username is refused before the password is looked at.
                 i.txtUsername.Text = "rosa cruz"
                 i.cmdConfirm.PerformClick()
                 Assert.Equal("Error Message: Please enter valid username! Space character is not valid", LastMessage())
                 i.txtUsername.Text = "rosa"
                 i.cmdConfirm.PerformClick()
                 Assert.Equal("Error Message: Please enter password!", LastMessage())
                 ' "rosa1" has 5 characters, one short of this form's minimum of 6. The admin
                 ' dialog allows 4.
                 i.txtPassword.Text = "rosa1"
                 i.cmdConfirm.PerformClick()
                 Assert.Equal("Error Message: Please enter password at least 6 character", LastMessage())
                 i.txtPassword.Text = "rosapass"
                 i.cmdConfirm.PerformClick()
                 Assert.Equal("Message: App admin added.", LastMessage())
                 ' A confirmed add disposes the dialog, and the list already shows the third row.
                 Assert.True(i.IsDisposed)
                 Assert.Equal(3, f.gridview1.RowCount)
                 f.gridview1.FocusedRowHandle = 2
                 ' The previous instance was disposed, so reading the default instance again
                 ' yields a new form.
                 i = telnotec.My.MyProject.Forms.frmAppAdminInfo
                 i.mode = "edit"
                 i.accountid = f.gridview1.GetRowCellValue(2, "accountid").ToString()
                 i.Show()
                 Assert.Equal("rosa", i.txtUsername.Text)
                 ' "appsupport" belongs to another row, so this rename is refused.
                 i.txtUsername.Text = "appsupport"
                 i.cmdConfirm.PerformClick()
                 Assert.Equal("Message: Username appsupport is already taken.", LastMessage())
                 i.txtFullname.Text = "Rosa Dela Cruz"
                 ' Going back to the account's own username is accepted, so the taken-check does
                 ' not count the account being edited.
                 i.txtUsername.Text = "rosa"
                 i.cmdConfirm.PerformClick()
                 Assert.Equal("Message: App admin updated.", LastMessage())
                 Assert.Equal("Rosa Dela Cruz", f.gridview1.GetRowCellValue(2, "fullname"))
                 f.gridview1.FocusedRowHandle = 0
                 f.cmdDeleteAccount.PerformClick()
                 Assert.Equal("Message: App admin deleted.", LastMessage())
                 Assert.Equal(2, f.gridview1.RowCount)
                 ' With row 0 deleted, appsupport moves up to the first row.
                 Assert.Equal("appsupport", f.gridview1.GetRowCellValue(0, "username"))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ResetAnAppAdminPassword()
        SignInRoot()
        Dim f = AppAdmins()
        OnUi(Sub()
                 f.gridview1.FocusedRowHandle = 1
                 Dim p = telnotec.My.MyProject.Forms.frmAgentPassword
                 p.accountid = f.gridview1.GetRowCellValue(1, "accountid").ToString()
                 ' The full name is passed as username. It is what the dialog shows in txtUsername
                 ' and names in the success message.
                 p.username = f.gridview1.GetRowCellValue(1, "fullname").ToString()
                 p.Show()
                 Assert.Equal("Nestor Pascual", p.txtUsername.Text)
                 ' "abc12" has 5 characters, below the minimum of 6.
                 p.txtPassword.Text = "abc12"
                 p.cmdSave.PerformClick()
                 Assert.Equal("Message: Password too short, minimum of 6 digit required", LastMessage())
                 p.txtPassword.Text = "newpass1"
                 p.cmdSave.PerformClick()
                 Assert.Equal("Message: Password of Nestor Pascual has been changed.", LastMessage())
                 Assert.True(p.IsDisposed)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AppAdminActionsNeedTheirRights()
        SignInRoot()
        ' The rights are cleared after SignInRoot and before the window opens, overriding whatever
        ' the sign-in set.
        globalAllowAdd = False
        globalAllowEdit = False
        globalAllowDelete = False
        Dim f = AppAdmins()
        OnUi(Sub()
                 ' Each of the four toolbar actions must refuse. Messages is cleared first so that
                 ' LastMessage reflects only the current click.
                 For Each item As ToolStripItem In {f.cmdAddNew, f.cmdEditAccount, f.cmdResetPassword, f.cmdDeleteAccount}
                     Messages.Clear()
                     item.PerformClick()
                     Assert.Equal("Error Message: Access not allowed", LastMessage())
                 Next
                 ' No refused action changed the list.
                 Assert.Equal(2, f.gridview1.RowCount)
                 f.Close()
             End Sub)
    End Sub
End Class
