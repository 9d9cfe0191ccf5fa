' Jobs J30-J37: the agents tab of the dashboard and its dialogs, against the stand-in server's seed
' (11 listed agents under two gen coors, 1206 blocked, 1301 and 1302 waiting for approval).
Public Class AgentsTests
    ''' <summary>Root signs in, the dashboard opens and its Agent Management item shows the agents tab.</summary>
    Private Function OpenAgents() As MainDashboard
        SignInRoot()
        ' The tab is reached through the Agent Management item, not a toolbar button.
        Return OpenTab(Function(x) x.sub_agent_management)
    End Function

    ''' <summary>
    ''' Linear scan returning the first row whose field matches, or -1 when none does; tests use -1
    ''' to prove an account is gone. The field defaults to accountid.
    ''' </summary>
    Private Shared Function RowOf(v As GridView, value As String, Optional field As String = "accountid") As Integer
        For i = 0 To v.RowCount - 1
            If CStr(v.GetRowCellValue(i, field)) = value Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Looks a field up by account id rather than row position, so grouping or reloads that move
    ''' rows don't matter.
    ''' </summary>
    Private Shared Function Cell(v As GridView, accountid As String, field As String) As String
        Return CStr(v.GetRowCellValue(RowOf(v, accountid), field))
    End Function

    ''' <summary>The colour and font style the grid paints a cell with.</summary>
    Private Shared Function Look(d As MainDashboard, accountid As String, field As String) As String
        Dim style = CellStyle(d.em_agents, RowOf(d.grid_agents, accountid), field)
        ' Gives, for example, "Red Bold": the colour name, then the font style. When the cell
        ' style carries no font, the grid's own font style is reported instead.
        Return style.ForeColor.Name & " " & If(style.Font, Grid(d.em_agents).Font).Style.ToString()
    End Function

    <Fact>
    Public Sub J30_AgentsListGroupedByGenCoorWithStyledRowsAndApprovalBadge()
        Dim d = OpenAgents()
        OnUi(Sub()
                 Dim v = d.grid_agents
                 Assert.Equal(11, v.RowCount)
                 ' Grouping places Ramon Dela Cruz's agents first and Teresita Santos's last.
                 Assert.Equal("Ramon Dela Cruz", CStr(v.GetRowCellValue(0, "gencoorname")))
                 Assert.Equal("Teresita Santos", CStr(v.GetRowCellValue(10, "gencoorname")))
                 Assert.Equal("Account Type", v.Columns("accountype").Caption)
                 Assert.False(v.Columns("blocked").Visible)
                 ' The account type cell is coloured per row: red for 1001, blue for 1101, orange
                 ' for 1201, each in bold.
                 Assert.Equal("Red Bold", Look(d, "1001", "accountype"))
                 Assert.Equal("Blue Bold", Look(d, "1101", "accountype"))
                 Assert.Equal("Orange Bold", Look(d, "1201", "accountype"))
                 Assert.Equal("ForestGreen Regular", Look(d, "1201", "status"))
                 ' Blocked account 1206 shows its name in red strikeout, while the blocked column
                 ' itself stays hidden.
                 Assert.Equal("Red Strikeout", Look(d, "1206", "fullname"))
                 ' Both the Agents menu and the approval item carry the count of agents waiting,
                 ' here 2.
                 Assert.Equal("Agents (2)", d.main_agent.Text)
                 Assert.Equal("For Approval Agent (2)", d.sub_agent_for_approval.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub J31_SearchFiltersTheAgentsGrid()
        Dim d = OpenAgents()
        OnUi(Sub()
                 ' Matching ignores case: "garcia" finds one agent.
                 d.txtAgentSearch.Text = "garcia"
                 Assert.Equal(1, d.grid_agents.RowCount)
                 Assert.Equal("1102", CStr(d.grid_agents.GetRowCellValue(0, "accountid")))
                 ' A quote would break the filter expression; it is dropped.
                 d.txtAgentSearch.Text = "Dela' Cruz"
                 ' With the quote removed, "Dela Cruz" still matches exactly one row.
                 Assert.Equal(1, d.grid_agents.RowCount)
                 d.txtAgentSearch.Text = "TELLER"
                 ' "TELLER" matches six rows, so the account type is searched as well as names.
                 Assert.Equal(6, d.grid_agents.RowCount)
                 ' An empty search restores all 11 rows.
                 d.txtAgentSearch.Text = ""
                 Assert.Equal(11, d.grid_agents.RowCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub J32_AddATellerUnderACoordinatorThenEditIt()
        Dim d = OpenAgents()
        OnUi(Sub()
                 ' A new instance rather than the default one; Show(d) makes the dashboard its
                 ' owner.
                 Dim f As New frmAgentInfo With {.mode = "add"}
                 f.Show(d)
                 f.txtFullname.Text = "Nora Cruz"
                 f.txtMobile.Text = "09181112222"
                 ' Index 2 is the teller type, saved later as TELLER, placed under upline 1101.
                 f.radAccountType.SelectedIndex = 2
                 f.txtAgent.EditValue = "1101"
                 ' Choosing upline 1101 shows 15% as the agent's commission before any share is
                 ' entered.
                 Assert.Equal("15%", f.txtAgentCommission.Text)
                 ' A shared 6 turns the shown 15% into 9% (15 minus 6). The 3D winning is likewise
                 ' recomputed as soon as the downline value changes, with no button pressed.
                 f.txtSharedCommission.Text = "6"
                 f.txtDownlineWining3D.Text = "300"
                 Assert.Equal("9%", f.txtAgentCommission.Text)
                 Assert.Equal("150", f.txtAgentWinning3d.Text)
                 ' Operator, municipal and barangay are chosen by key; B2 is saved as San Roque.
                 f.txtOperator.EditValue = "OP1"
                 f.txtMunicipal.EditValue = "M1"
                 f.txtBarangay.EditValue = "B2"
                 f.txtUsername.Text = "ncruz"
                 f.txtPassword.Text = "secret2"
                 f.cmdConfirm.PerformClick()
                 Assert.Equal("Message: Agent added.", LastMessage())
                 ' A successful save hides the form.
                 Assert.False(f.Visible)
                 Dim v = d.grid_agents
                 Assert.Equal(12, v.RowCount)
                 ' The new account id is only known after saving, so the row is found by username.
                 Dim id = CStr(v.GetRowCellValue(RowOf(v, "ncruz", "username"), "accountid"))
                 Assert.Equal("TELLER", Cell(v, id, "accountype"))
                 ' The coordinator column holds the upline's name, not its id.
                 Assert.Equal("Eduardo Reyes", Cell(v, id, "coordinator"))
                 Assert.Equal("San Roque", Cell(v, id, "barangay"))

                 Dim g As New frmAgentInfo With {.mode = "edit", .accountid = id}
                 g.Show(d)
                 Assert.Equal("Nora Cruz", g.txtFullname.Text)
                 Assert.Equal("Eduardo Reyes", g.txtAgent.Text)
                 Assert.Equal("San Roque", g.txtBarangay.Text)
                 g.txtFullname.Text = "Nora Dela Cruz"
                 ' A cleared shared commission is saved as none.
                 g.txtSharedCommission.Text = ""
                 g.cmdConfirm.PerformClick()
                 Assert.Equal("Message: Agent updated.", LastMessage())
                 Assert.Equal(12, v.RowCount)
                 Assert.Equal("Nora Dela Cruz", Cell(v, id, "fullname"))
                 ' Read back through CDbl as 0.
                 Assert.Equal(0.0, CDbl(Cell(v, id, "commission")))
             End Sub)
    End Sub

    <Fact>
    Public Sub J32_AgentFormRefusesMissingAndOverCapValues()
        Dim d = OpenAgents()
        OnUi(Sub()
                 Dim f As New frmAgentInfo With {.mode = "add"}
                 f.Show(d)
                 ' Clicks confirm and returns the resulting message, so each assertion pairs one
                 ' field change with the message it causes.
                 Dim confirm = Function()
                                   f.cmdConfirm.PerformClick()
                                   Return LastMessage()
                               End Function
                 ' Only active operators that do not spill over are offered.
                 Assert.Equal({"OP1", "OP2"}, CType(f.txtOperator.Properties.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("companyid"))))
                 Assert.Equal("Error Message: Please enter fullname", confirm())
                 f.txtFullname.Text = "Nestor Brown"
                 f.radAccountType.SelectedIndex = 1
                 ' Type 1 is coordinator, which needs an upline to be chosen.
                 Assert.Equal("Error Message: Please select gen coor name", confirm())
                 ' A coordinator's upline is picked among the gen coors only.
                 Assert.Equal(2, CType(f.txtAgent.Properties.DataSource, DataView).Count)
                 f.txtAgent.EditValue = "1001"
                 ' 21 against gen coor 1001's share leaves -1% on display. The form still shows
                 ' the negative value and only refuses on confirm; 20 is then accepted.
                 f.txtSharedCommission.Text = "21"
                 Assert.Equal("-1%", f.txtAgentCommission.Text)
                 Assert.Equal("Message: Shared Commission must not morethan maximum of coordinator commission", confirm())
                 f.txtSharedCommission.Text = "20"
                 ' 501 is refused and 500 accepted, so the cap of 500 is inclusive.
                 f.txtDownlineWining3D.Text = "501"
                 Assert.Equal("Message: Downline winning must not morethan maximum of coordinator winning amount", confirm())
                 f.txtDownlineWining3D.Text = "500"
                 Assert.Equal("Error Message: Please select municipal", confirm())
                 f.txtOperator.EditValue = "OP1"
                 f.txtMunicipal.EditValue = "M2"
                 ' The barangays follow the municipality.
                 Assert.Equal({"Maligaya", "Malinis"}, CType(f.txtBarangay.Properties.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("barangay"))))
                 Assert.Equal("Error Message: Please select barangay", confirm())
                 f.txtBarangay.EditValue = "B4"
                 Assert.Equal("Error Message: Please enter username", confirm())
                 ' "nb" has 2 characters, under this form's minimum of 3.
                 f.txtUsername.Text = "nb"
                 Assert.Equal("Error Message: Please enter username at least 3 character", confirm())
                 f.txtUsername.Text = "n brown"
                 Assert.Equal("Error Message: Please enter valid username! Space character is not valid", confirm())
                 ' An existing username; it is only reported once the password passes its own
                 ' checks.
                 f.txtUsername.Text = "ereyes"
                 Assert.Equal("Error Message: Please enter password!", confirm())
                 ' "12345" has 5 characters, under the minimum of 6.
                 f.txtPassword.Text = "12345"
                 Assert.Equal("Error Message: Please enter password at least 6 character", confirm())
                 f.txtPassword.Text = "secret9"
                 Assert.Equal("Message: Username ereyes is already taken.", confirm())
                 ' A refused save keeps the form open and leaves the grid at 11 rows.
                 Assert.True(f.Visible)
                 Assert.Equal(11, d.grid_agents.RowCount)
                 ' A gen coor has no upline.
                 f.radAccountType.SelectedIndex = 0
                 Assert.False(f.txtAgent.Enabled)
                 ' With no upline to share with, the gen coor's own commission shows 100%.
                 Assert.Equal("100%", f.txtAgentCommission.Text)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub J33_BlockAnActiveAgentAndUnblockABlockedOne()
        Dim d = OpenAgents()
        OnUi(Sub()
                 Dim v = d.grid_agents
                 v.FocusedRowHandle = RowOf(v, "1201")
                 ' The context item's text follows the focused account's state: Block for an
                 ' active one.
                 Assert.Equal("Block Account", d.context_block_agent.Text)
                 ' The block dialog gets its account, name and mode directly instead of through
                 ' the menu.
                 Dim f As New frmBlockAccount With {.accountid = "1201", .fullname = "Ana Lopez", .mode = "agent"}
                 f.Show(d)
                 f.txtBlockDesc.Text = "Short remittance"
                 f.btnConfirmBlock.PerformClick()
                 Assert.Equal("Message: Ana Lopez has been blocked.", LastMessage())
                 Assert.False(f.Visible)
                 ' The grid row changes in place: status text and strikeout name both follow the
                 ' block.
                 Assert.Equal("Blocked", Cell(v, "1201", "status"))
                 Assert.Equal("Red Strikeout", Look(d, "1201", "fullname"))

                 v.FocusedRowHandle = RowOf(v, "1206")
                 Assert.Equal("Unblock Account", d.context_block_agent.Text)
                 ' For blocked 1206 the item reads Unblock Account, and clicking it unblocks with
                 ' no dialog.
                 d.context_block_agent.PerformClick()
                 Assert.Equal("Message: Dennis Cruz has been unblocked.", LastMessage())
                 Assert.Equal("Active", Cell(v, "1206", "status"))
                 ' Once unblocked, the status is styled like active account 1201 in the list test.
                 Assert.Equal("ForestGreen Regular", Look(d, "1206", "status"))
             End Sub)
    End Sub

    <Fact>
    Public Sub J34_DeleteAnAgentButNotOneWithDownlines()
        Dim d = OpenAgents()
        OnUi(Sub()
                 Dim v = d.grid_agents
                 v.FocusedRowHandle = RowOf(v, "1001")
                 d.context_delete_agent.PerformClick()
                 ' A gen coor with agents below it is refused deletion.
                 Assert.Equal("Message: Ramon Dela Cruz still has downline accounts.", LastMessage())
                 v.FocusedRowHandle = RowOf(v, "1206")
                 ' No leaves all 11 rows; Yes then removes 1206.
                 Answer = DialogResult.No
                 d.context_delete_agent.PerformClick()
                 Assert.Equal(11, v.RowCount)
                 Answer = DialogResult.Yes
                 d.context_delete_agent.PerformClick()
                 Assert.Equal("Message: Dennis Cruz has been deleted.", LastMessage())
                 Assert.Equal(10, v.RowCount)
                 Assert.Equal(-1, RowOf(v, "1206"))
             End Sub)
        ' Checked outside the UI lambda: FetchAgents also returns 10, so the delete reached the
        ' agents data and not only the grid.
        Assert.Equal(10, Agents.FetchAgents().Rows.Count)
    End Sub

    <Fact>
    Public Sub J35_ResetAnAgentsPassword()
        Dim d = OpenAgents()
        OnUi(Sub()
                 Dim f As New frmAgentPassword With {.accountid = "1201", .username = "Ana Lopez"}
                 f.Show(d)
                 Assert.Equal("Ana Lopez", f.txtUsername.Text)
                 ' The new password starts empty: confirming it untouched is refused.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Password too short, minimum of 6 digit required", LastMessage())
                 ' "abc12" has 5 characters, under the minimum of 6.
                 f.txtPassword.Text = "abc12"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Password too short, minimum of 6 digit required", LastMessage())
                 f.txtPassword.Text = "newpass1"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Password of Ana Lopez has been changed.", LastMessage())
                 ' A successful change hides the dialog.
                 Assert.False(f.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub J36_MoveTheSelectedAgentsToAnotherOperator()
        Dim d = OpenAgents()
        OnUi(Sub()
                 Dim v = d.grid_agents
                 Dim dgv = Grid(d.em_agents)
                 v.FocusedRowHandle = RowOf(v, "1201")
                 ' Selecting 1202 on the grid behind the view adds to the focused 1201, giving two
                 ' selected rows.
                 dgv.Rows(RowOf(v, "1202")).Selected = True
                 Assert.Equal(2, v.SelectedRowsCount)
                 d.cmdAgentChangeOperator.PerformClick()
                 Dim f = telnotec.My.MyProject.Forms.frmSelectOperator
                 Assert.True(f.Visible)
                 ' Neither the agents' own operator nor a spill-over one is offered.
                 Assert.Equal({"OP2", "OP4"}, CType(f.txtOperator.Properties.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("companyid"))))
                 f.txtOperator.EditValue = "OP2"
                 f.cmdSave.PerformClick()
                 ' Both selected agents move and the message names the target operator. 1203, not
                 ' selected, keeps its operator.
                 Assert.Equal("Message: 2 account(s) moved to Bayside Amusement Inc.", LastMessage())
                 Assert.Equal("Bayside Amusement Inc", Cell(v, "1201", "operatorname"))
                 Assert.Equal("Bayside Amusement Inc", Cell(v, "1202", "operatorname"))
                 Assert.Equal("Northern Star Gaming Corp", Cell(v, "1203", "operatorname"))
                 f.Close()
                 ' With no other operator to move to, the picker opens with an empty list.
                 DataSelectOperator = DataSelectOperator.Select("companyid = 'OP2'").CopyToDataTable()
                 v.FocusedRowHandle = RowOf(v, "1201")
                 d.cmdAgentChangeOperator.PerformClick()
                 Dim e = telnotec.My.MyProject.Forms.frmSelectOperator
                 Assert.True(e.Visible)
                 Assert.Equal(0, CType(e.txtOperator.Properties.DataSource, DataTable).Rows.Count)
                 e.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub J37_ApproveOneNewAgentAndDeclineTheOther()
        Dim d = OpenAgents()
        OnUi(Sub()
                 d.sub_agent_for_approval.PerformClick()
                 Dim f = telnotec.My.MyProject.Forms.frmAgentForApproval
                 Dim v = f.gridview1
                 Assert.Equal(2, v.RowCount)
                 v.FocusedRowHandle = RowOf(v, "1301")
                 ' Approving 1301 removes it from the pending list and lowers the menu count from
                 ' 2 to 1.
                 f.context_approve_agent.PerformClick()
                 Assert.Equal("Message: Grace Villamor has been approved.", LastMessage())
                 Assert.Equal(1, v.RowCount)
                 Assert.Equal("Agents (1)", d.main_agent.Text)
                 v.FocusedRowHandle = RowOf(v, "1302")
                 f.context_decline_agent.PerformClick()
                 Assert.Equal("Message: Paolo Navarro has been declined.", LastMessage())
                 Assert.Equal(-1, RowOf(v, "1302"))
                 ' With none left waiting, the menu shows no count at all.
                 Assert.Equal("Agents", d.main_agent.Text)
                 f.Close()
                 d.sub_refresh1.PerformClick()
                 ' After a dashboard refresh the approved 1301 joins the 11 as active, while the
                 ' declined 1302 does not appear.
                 Assert.Equal(12, d.grid_agents.RowCount)
                 Assert.Equal("Active", Cell(d.grid_agents, "1301", "status"))
                 Assert.Equal(-1, RowOf(d.grid_agents, "1302"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AgentActionsNeedTheirRights()
        SignInRoot()
        ' clerk1 is created with all four flags False and only the allow_agent=1 right.
        Admin.setAdminAccount(False, "", "Clerk One", "09170000001", "clerk@example.com", "clerk1", "clerkpass", False, False, False, False, "allow_agent=1")
        OnUi(Sub()
                 ' The session switches from root to clerk1's profile.
                 Login.LoadProfileInformation(Login.LoginRequest("clerk1", "clerkpass"))
                 Dim d = Shown()
                 ' allow_agent alone is enough to make the Agents menu available.
                 Assert.True(d.main_agent.Available)
                 d.sub_agent_management.PerformClick()
                 Dim v = d.grid_agents
                 v.FocusedRowHandle = RowOf(v, "1201")
                 ' Every agent action must refuse. Answer is Yes each time, so a refusal cannot
                 ' come from a declined confirmation.
                 For Each item As ToolStripItem In {d.cmdaddAgent, d.context_edit1, d.context_block_agent, d.context_delete_agent, d.context_agent_reset_password}
                     Messages.Clear()
                     Answer = DialogResult.Yes
                     item.PerformClick()
                     Assert.Equal("Error Message: Access not allowed", LastMessage())
                 Next
                 ' No refused action changed any row.
                 Assert.Equal(11, v.RowCount)
             End Sub)
    End Sub
End Class
