' The editor and grid behaviour the jobs rest on, driven as a user drives the program's own forms: keys typed
' one by one, lookups chosen in their drop-downs, rows typed into the grids.
Public Class ControlsTests
    <Fact>
    Public Sub NumericMasksTakeOnlyNumbersAndGiveTheNumbersTheGameSaveSends()
        SignInRoot()
        OnUi(Sub()
                 ' A new instance is shown, not the My.Forms default instance.
                 Dim f As New frmGameInfo
                 f.Show()
                 ' TypeKeys sends each character through the control's key handling, so the masks
                 ' see every key as typed.
                 TypeKeys(f.gameid, "4D")
                 TypeKeys(f.gamename, "FOUR DIGIT")
                 ' A blank n0 box reads 0, which the form takes for no digit.
                 f.digit.Text = ""
                 Assert.Equal(0D, CDec(f.digit.EditValue))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter game digit", LastMessage())
                 ' Letters, and a decimal point under n0, are refused as they are typed.
                 TypeKeys(f.digit, "x4.")
                 ' Of "x4.", the letter and the point are refused, leaving only 4.
                 Assert.Equal("4", f.digit.Text)
                 ' EditValue holds a Decimal parsed from the text, not the text itself.
                 Assert.IsType(Of Decimal)(f.digit.EditValue)
                 Assert.Equal(4D, CDec(f.digit.EditValue))
                 TypeKeys(f.maxdigit, "9")
                 ' Traced: 1250.5 goes in; the second point is refused; the 0 makes 1250.50; the
                 ' letter is refused. The text keeps two decimals while the value is 1250.5.
                 TypeKeys(f.winamount, "1250.5.0a")
                 Assert.Equal("1250.50", f.winamount.Text)
                 Assert.Equal(1250.5D, CDec(f.winamount.EditValue))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Game added.", LastMessage())
                 Dim saved = DataGameList.Select("gameid = '4D'").Single()
                 ' mindigit was never typed, so it is saved as 0. The four saved values are
                 ' compared as doubles.
                 Assert.Equal({4.0, 0, 9, 1250.5}, {"digit", "mindigit", "maxdigit", "winamount"}.Select(Function(c) CDbl(saved(c))))
             End Sub)
    End Sub

    <Fact>
    Public Sub RegExMasksRefuseWhatCanNeverMatchWhileTypingAndIncompleteCells()
        SignInRoot()
        OnUi(Sub()
                 Dim a As New frmAccountInfo
                 a.Show()
                 TypeKeys(a.txtUsername, "new user")
                 ' The space in "new user" is refused by the username mask.
                 Assert.Equal("newuser", a.txtUsername.Text)
                 ' Pasted text the mask refuses is undone.
                 a.txtUsername.SelectedText = " x"
                 Assert.Equal("newuser", a.txtUsername.Text)
                 TypeKeys(a.txtEmail, "me@@town.gov")
                 ' The second at sign is refused, so only one is kept.
                 Assert.Equal("me@town.gov", a.txtEmail.Text)
                 TypeKeys(a.txtMobile, "0917-abc")
                 ' The dash and the letters are refused, leaving the digits.
                 Assert.Equal("0917", a.txtMobile.Text)
                 a.Close()

                 ' The schedule is opened for game 3D, whose first draw starts at 06:00:00.
                 Dim s As New frmDrawSchedule With {.gameid = "3D"}
                 s.Show()
                 Dim g = Grid(s.gridControl1)
                 Assert.Equal("06:00:00", s.gridView1.GetRowCellValue(0, "cutoffbegin"))
                 ' "07:3" can still become a time but is incomplete, so EndEdit returns False and
                 ' the cell carries the "Invalid value" error.
                 Assert.False(TypeCell(g, 0, "cutoffbegin", "07:3"))
                 Assert.Equal("Invalid value", g.CurrentCell.ErrorText)
                 ' TypeKeys selects all first, so this replaces "07:3". Traced: 0, a refused, 7,
                 ' colon, 3, space refused, 0, colon, x refused, 0, 0, giving 07:30:00.
                 Assert.True(TypeCell(g, 0, "cutoffbegin", "0a7:3 0:x00"))
                 Assert.Equal("07:30:00", s.gridView1.GetRowCellValue(0, "cutoffbegin"))
                 Assert.True(TypeCell(g, 0, "drawname", "1pM"))
                 ' The lower-case p is refused while the capital M is taken, so "1pM" stores "1M".
                 Assert.Equal("1M", s.gridView1.GetRowCellValue(0, "drawname"))
                 ' A comma would split the name in the comma-separated save.
                 Assert.True(TypeCell(g, 0, "drawname", "8,AM"))
                 ' The comma is refused as it is typed, so "8,AM" stores "8AM".
                 Assert.Equal("8AM", s.gridView1.GetRowCellValue(0, "drawname"))
                 s.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub TheReportSendsTheTypedDatesAndOnlyTheCheckedDraws()
        SignInRoot()
        OnUi(Sub()
                 Dim d = OpenTab(Function(x) x.main_reports)
                 d.txtReportTemplate.EditValue = "agent_sales_report"
                 d.cb_reports_viewall.Checked = True
                 d.txtReportGame.EditValue = "3D"
                 ' Choosing 3D fills the draw list with its three draws, all checked. EditValue
                 ' reads them as one comma-separated string.
                 Assert.Equal("2PM, 5PM, 9PM", d.txtReportDraw.EditValue)
                 TypeKeys(d.txtReportDateFrom, Today.AddDays(-3).ToString("MMMM dd, yyyy"))
                 TypeKeys(d.txtReportDateTo, Today.AddDays(-2).ToString("MMMM dd, yyyy"))
                 ' Typed in "MMMM dd, yyyy" form, the date editor's EditValue is a Date.
                 Assert.Equal(Today.AddDays(-2), Assert.IsType(Of Date)(d.txtReportDateTo.EditValue))
                 ' The checked list behind the combo is reached through its non-public _list
                 ' field, so items can be unchecked as a user would.
                 Dim draws = CType(GetType(DevExpress.XtraEditors.CheckedComboBoxEdit).GetField("_list", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d.txtReportDraw), CheckedListBox)
                 ' Item 1 is 5PM; unchecking it drops it from EditValue.
                 draws.SetItemChecked(1, False)
                 Assert.Equal("2PM, 9PM", d.txtReportDraw.EditValue)
                 d.cmdLoadReport.PerformClick()
                 Dim g = d.grid_report
                 Assert.True(g.RowCount > 2)
                 ' Rows are compared as sorted distinct values, so only the two checked draws and
                 ' the two typed days may appear, whatever the row order.
                 Assert.Equal({"2PM", "9PM"}, Cells(g, "Draw").Distinct().OrderBy(Function(x) x))
                 Assert.Equal({ConvertDate(Today.AddDays(-3)), ConvertDate(Today.AddDays(-2))}, Cells(g, "Date Draw").Distinct().OrderBy(Function(x) x))
                 ' With 2PM and 9PM also unchecked, no draw is left and loading is refused.
                 draws.SetItemChecked(0, False)
                 draws.SetItemChecked(2, False)
                 d.cmdLoadReport.PerformClick()
                 Assert.Equal("Error Message: Please select draw schedule", LastMessage())
             End Sub)
    End Sub

    <Fact>
    Public Sub LookupsListOnlyTheirFilteredRowsAndGiveTheChosenRowsValue()
        SignInRoot()
        OnUi(Sub()
                 Dim f As New frmAgentInfo With {.mode = "add"}
                 f.Show()
                 ' Spill-over and inactive operators are not offered.
                 Assert.Equal({"OP1", "OP2"}, Cells(f.grid_operator, "companyid"))
                 ' OpenDropDown clicks the lookup's button and returns the borderless popup that
                 ' holds a grid.
                 Dim drop = OpenDropDown(f.txtMunicipal)
                 ' The row is found by its place in grid_municipal, so the click picks San Isidro
                 ' wherever it sorts.
                 ClickRow(drop, Cells(f.grid_municipal, "municipal").ToList().IndexOf("San Isidro"))
                 ' Picking a row closes the popup, sets M1 as the value and limits the barangays
                 ' to M1's three.
                 Assert.False(drop.Visible)
                 Assert.Equal("M1", f.txtMunicipal.EditValue)
                 Assert.Equal({"B1", "B2", "B3"}, Cells(f.grid_barangay, "brgycode").OrderBy(Function(x) x))
                 drop = OpenDropDown(f.txtBarangay)
                 ' Typing into the popup's Search box filters grid_barangay to San Roque alone, so
                 ' row 0 is that barangay.
                 drop.Controls("Search").Text = "roque"
                 Assert.Equal(1, f.grid_barangay.RowCount)
                 ClickRow(drop, 0)
                 Assert.Equal("B2", f.txtBarangay.EditValue)
                 Assert.Equal("San Roque", f.txtBarangay.Text)
                 ' After the pick the filter is cleared, and all three barangays of M1 are listed
                 ' again.
                 Assert.Equal(3, f.grid_barangay.RowCount)
                 ' No municipal chosen: no focused row, no value, so the barangays stay as they were.
                 f.txtMunicipal.EditValue = Nothing
                 Assert.Null(f.grid_municipal.GetFocusedRowCellValue("muncode"))
                 Assert.Equal(3, f.grid_barangay.RowCount)
                 f.txtMunicipal.EditValue = "M3"
                 ' Choosing M3 limits the barangays to B6 and B7.
                 Assert.Equal({"B6", "B7"}, Cells(f.grid_barangay, "brgycode").OrderBy(Function(x) x))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ARowTypedIntoTheNewRowStripIsAddedUnderTheGamesMaskAndSaved()
        SignInRoot()
        OnUi(Sub()
                 Dim d = OpenTab(Function(x) x.main_operator)
                 selectedgame = ""
                 d.grid_operators.FocusedRowHandle = 1
                 ' Row 1 of the operator list is OP2, the operator whose limits are edited.
                 Assert.Equal("OP2", d.grid_operators.GetFocusedRowCellValue("companyid"))
                 ' The game limit action opens the frmGameLimit default instance, which is read
                 ' back through My.Forms.
                 d.context_game_limit.PerformClick()
                 Dim f = telnotec.My.MyProject.Forms.frmGameLimit
                 f.txtGame.EditValue = "2D"
                 ' 2D has two digits, and the mask of the limit combinations follows from the
                 ' game's digit count.
                 Assert.Equal("2", QuerySingleDataTable(DataGameList, "gameid", "2D", "digit"))
                 ' OP2 starts with one 2D limit, 07-12.
                 Assert.Equal(1, f.gridView1.RowCount)
                 ' The new-row strip is its own DataGridView inside the grid control, found by the
                 ' name NewItemRow.
                 Dim strip = f.gridControl1.Controls.OfType(Of DataGridView)().Single(Function(x) x.Name = "NewItemRow")
                 Assert.True(strip.Visible)
                 ' The 2D mask is \d\d-\d\d: the dashes of a 3D combination are refused and the rest is incomplete.
                 Assert.False(TypeCell(strip, 0, "combination", "1-2-3"))
                 ' Traced: 1, dash refused, 2, dash, 3 gives 12-3. The commit fails and the editor
                 ' keeps the partial text.
                 Assert.Equal("12-3", strip.EditingControl.Text)
                 Assert.True(TypeCell(strip, 0, "combination", "12-34"))
                 Assert.True(TypeCell(strip, 0, "straight", "50"))
                 Assert.True(TypeCell(strip, 0, "rumble", "20"))
                 ' Enter goes to the strip through its protected OnKeyDown, reached by reflection,
                 ' which moves the typed row into the grid.
                 GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(strip, {New KeyEventArgs(Keys.Enter)})
                 ' The new row follows the existing 07-12, and its straight amount is kept as 50.
                 Assert.Equal({"07-12", "12-34"}, Cells(f.gridView1, "combination"))
                 Assert.Equal(50.0, CDbl(f.gridView1.GetRowCellValue(1, "straight")))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Game limits saved.", LastMessage())
                 f.Close()
                 ' Reading Games.FetchGameLimit after closing checks that both rows were saved for
                 ' OP2 and 2D.
                 Assert.Equal({"07-12", "12-34"}, Cells(Games.FetchGameLimit("OP2", "2D"), "combination"))
             End Sub)
    End Sub

    <Fact>
    Public Sub RowActionsOnAGridSearchedEmptyDoNothing()
        SignInRoot()
        OnUi(Sub()
                 Dim d = OpenTab(Function(x) x.sub_agent_management)
                 ' Messages are cleared so that the final empty check covers only the clicks
                 ' below.
                 Messages.Clear()
                 ' The quote and bracket have meaning in DataTable filter expressions; the search
                 ' must still leave the grid empty without an error.
                 d.txtAgentSearch.Text = "zz'[q"
                 Assert.Equal(0, d.grid_agents.RowCount)
                 Assert.Null(d.grid_agents.GetFocusedRowCellValue("accountid"))
                 ' Each agent row action and the change-operator command runs with no focused row,
                 ' and none of them may show a message.
                 For Each item As ToolStripItem In {d.context_edit1, d.context_block_agent, d.context_agent_reset_password, d.context_delete_agent, d.cmdAgentChangeOperator}
                     item.PerformClick()
                 Next
                 Assert.Empty(Messages)
                 d.txtAgentSearch.Text = ""
                 ' Clearing the search lists the agents again in DataAgents order.
                 Assert.Equal(CStr(DataAgents.Rows(0)("accountid")), CStr(d.grid_agents.GetRowCellValue(0, "accountid")))
                 ' The other lists' row menus, on a list searched empty or showing the no-record row.
                 OpenTab(Function(x) x.cmdAdminDashboard)
                 ' The admin search, then the operator and game searches, are set to text matching
                 ' no row before their row actions run.
                 d.txtSearchAdmin.Text = "zz"
                 d.context_edit_admin.PerformClick()
                 d.context_delete_admin.PerformClick()
                 OpenTab(Function(x) x.main_operator)
                 d.txtOperatorSearch.Text = "zz"
                 d.context_game_limit.PerformClick()
                 d.context_game_soldout.PerformClick()
                 OpenTab(Function(x) x.main_game)
                 d.txtGameSearch.Text = "zz"
                 For Each item As ToolStripItem In {d.context_current_draw, d.context_draw_schedule, d.context_game_edit}
                     item.PerformClick()
                 Next
                 OpenTab(Function(x) x.main_result)
                 d.txtResultGame.EditValue = "3D"
                 ' A date range in the future loads no results, so view bets acts on a list with
                 ' no record.
                 d.txtResultDateFrom.EditValue = Today.AddDays(5)
                 d.txtResultDateTo.EditValue = Today.AddDays(6)
                 d.cmdResultLoadReports.PerformClick()
                 d.context_view_bets.PerformClick()
                 Assert.Empty(Messages)
                 ' No loading indicator is left on after all the empty actions.
                 Assert.False(Loading())
             End Sub)
    End Sub

    ''' <summary>The dialogs' row actions with no row focused or no record listed do nothing, and leave no loading
    ''' indicator behind.</summary>
    <Fact>
    Public Sub RowActionsOfADialogWithNoRowDoNothing()
        SignInRoot()
        Shown()
        OnUi(Sub()
                 Messages.Clear()
                 ' Integer.MinValue is a row handle no row has, so each grid below has no focused
                 ' row.
                 Dim none = Integer.MinValue
                 Dim a = telnotec.My.MyProject.Forms.frmAgentForApproval
                 a.Show()
                 a.gridview1.FocusedRowHandle = none
                 a.context_approve_agent.PerformClick()
                 a.context_decline_agent.PerformClick()
                 a.Close()
                 Dim c = telnotec.My.MyProject.Forms.frmResultsForConfirmation
                 c.Show()
                 c.grid_result.FocusedRowHandle = none
                 c.context_confirm_result.PerformClick()
                 c.context_decline_result.PerformClick()
                 c.Close()
                 Dim m = telnotec.My.MyProject.Forms.frmMunicipal
                 m.Show()
                 m.Gridview1.FocusedRowHandle = none
                 m.context_edit.PerformClick()
                 m.context_delete.PerformClick()
                 m.Close()
                 Dim b = telnotec.My.MyProject.Forms.frmBarangay
                 b.Show()
                 ' M1 is loaded first so the barangay grid holds rows, and only the focus is
                 ' removed.
                 b.txtMunicipal.EditValue = "M1"
                 b.Gridview1.FocusedRowHandle = none
                 b.context_edit.PerformClick()
                 b.context_delete.PerformClick()
                 b.Close()
                 ' No game chosen yet: the grid holds no draw.
                 Dim p = telnotec.My.MyProject.Forms.frmErrorPostingResult
                 p.Show()
                 p.cmdRestorBets.PerformClick()
                 p.Close()
                 Dim t = telnotec.My.MyProject.Forms.frmTransferOperatorBets
                 t.Show()
                 ' Showing the transfer dialog leaves no loading indicator, so the later check
                 ' covers TransferBets alone.
                 Assert.False(Loading())
                 t.TransferBets("OP2")
                 t.Close()
                 Assert.Empty(Messages)
                 Assert.False(Loading())
             End Sub)
    End Sub

    ''' <summary>A save answered with a page that is not JSON: the module shows the parse error and the form hides the
    ''' loading indicator again.</summary>
    <Fact>
    Public Sub ASaveAnsweredWithAPageThatIsNotJsonLeavesNoLoadingIndicator()
        SignInRoot()
        Dim d = Shown()
        OnUi(Sub()
                 ' An HTML page that is not JSON is the reply to every save below.
                 Dim page = "<html>Bad gateway</html>"
                 ' Each save runs under Replying with that page. It must end with a "Message: "
                 ' text and with the loading indicator hidden.
                 Dim saved = Sub(save As Action)
                                 Messages.Clear()
                                 Replying(page, save)
                                 ' Only the prefix is checked, so any wording of the parse error
                                 ' passes.
                                 Assert.StartsWith("Message: ", LastMessage())
                                 Assert.False(Loading())
                             End Sub
                 Dim r As New frmRootAccount
                 r.Show()
                 r.txtFullname.Text = "Root Admin"
                 r.txtAddress.Text = "Town Hall"
                 r.txtMobile.Text = "09171234567"
                 r.txtEmail.Text = "root@example.com"
                 r.tbNewPassword.Text = "rootpass"
                 r.tbConfirmPassword.Text = "rootpass"
                 saved(Sub() r.cmdSave.PerformClick())
                 r.Close()
                 Dim a As New frmAppAdminInfo With {.mode = "add"}
                 a.Show()
                 a.txtFullname.Text = "App Helper"
                 a.txtMobile.Text = "09170000009"
                 a.txtUsername.Text = "apphelper"
                 a.txtPassword.Text = "helper1"
                 saved(Sub() a.cmdConfirm.PerformClick())
                 a.Close()
                 Dim o As New frmOperatorInfo With {.mode = "add"}
                 o.Show()
                 o.txtCompanyName.Text = "Eastern Games"
                 o.txtShortName.Text = "EGI"
                 saved(Sub() o.cmdSaveInfo.PerformClick())
                 o.Close()
                 Dim g As New frmAgentInfo With {.mode = "add"}
                 ' The agent form is shown with the dashboard as its owner.
                 g.Show(d)
                 g.txtFullname.Text = "Nestor Brown"
                 g.radAccountType.SelectedIndex = 0
                 g.txtOperator.EditValue = "OP1"
                 g.txtMunicipal.EditValue = "M1"
                 g.txtBarangay.EditValue = "B2"
                 g.txtUsername.Text = "nbrown"
                 g.txtPassword.Text = "secret2"
                 saved(Sub() g.cmdConfirm.PerformClick())
                 g.Close()
                 Dim m = telnotec.My.MyProject.Forms.frmMunicipal
                 m.Show()
                 m.txtMunicipal.Text = "Bagong Bayan"
                 saved(Sub() m.cmdSave.PerformClick())
                 m.Close()
                 Dim b = telnotec.My.MyProject.Forms.frmBarangay
                 b.Show()
                 b.txtMunicipal.EditValue = "M1"
                 b.txtBarangay.Text = "Bagong Nayon"
                 saved(Sub() b.cmdSave.PerformClick())
                 b.Close()
                 OpenTab(Function(x) x.cmdAdminDashboard)
                 d.grid_admin.FocusedRowHandle = 0
                 ' Deleting admin row 0 is the last save tried under the HTML reply.
                 saved(Sub() d.context_delete_admin.PerformClick())
                 ' With no connection at all, moving draw bets says so.
                 globalServerURL = "http://127.0.0.1:" & StandIn.JspServer.FreePort() & "/"
                 d.TransferBets("OP2")
                 globalServerURL = Server.Url
                 Assert.Equal("Error Message: No network connection! Please try again", LastMessage())
                 Assert.False(Loading())
             End Sub)
    End Sub

    ''' <summary>Types the characters one key at a time over the selected text; a key the editor refuses changes nothing.</summary>
    Private Shared Sub TypeKeys(box As TextBox, keys As String)
        ' OnKeyPress is protected, so reflection calls it to raise the same KeyPress handling a
        ' real key gets, where the masks refuse keys.
        Dim press = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Everything is selected first, so typing replaces the old content.
        box.SelectAll()
        For Each ch In keys
            Dim e As New KeyPressEventArgs(ch)
            press.Invoke(box, {e})
            ' A key marked Handled is refused; any other key replaces the selection at the caret,
            ' as typing would.
            If Not e.Handled Then box.SelectedText = ch
        Next
    End Sub

    ''' <summary>Types into a cell's editor and commits it; False when the grid refuses the value.</summary>
    Private Shared Function TypeCell(g As DataGridView, row As Integer, field As String, text As String) As Boolean
        ' The grid indexer takes column index, then row.
        Dim cell = g(g.Columns(field).Index, row)
        ' The current cell moves only when needed, since moving it ends an edit already in
        ' progress.
        If g.CurrentCell IsNot cell Then g.CurrentCell = cell
        ' BeginEdit(True) selects the cell's text, so TypeKeys types over it.
        If Not g.IsCurrentCellInEditMode Then g.BeginEdit(True)
        ' The cast fails for a column whose editor is not a TextBox.
        TypeKeys(CType(g.EditingControl, TextBox), text)
        ' EndEdit returns False when the commit is refused. The cell then stays in edit with its
        ' typed text, which the new-row strip check reads.
        Return g.EndEdit()
    End Function

    ''' <summary>Opens a lookup's drop-down with its button; the drop-down window.</summary>
    Private Shared Function OpenDropDown(edit As Control) As Form
        ' Single throws unless the lookup holds exactly one button named DropDown.
        edit.Controls.OfType(Of Button)().Single(Function(b) b.Name = "DropDown").PerformClick()
        ' The popup is found as the only visible borderless open form holding a grid; a second
        ' such form would make Single throw.
        Return Application.OpenForms.Cast(Of Form)().Single(Function(x) x.Visible AndAlso x.FormBorderStyle = FormBorderStyle.None AndAlso x.Controls.OfType(Of DataGridView)().Any())
    End Function

    Private Shared Sub ClickRow(drop As Form, row As Integer)
        Dim g = drop.Controls.OfType(Of DataGridView)().Single()
        ' CellClick is raised through the protected OnCellClick for column 0 of the given row, as
        ' a mouse click on that row would.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(0, row)})
    End Sub
End Class
