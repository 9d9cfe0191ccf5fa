' Operators (J22-J26), walked from the dashboard signed in as root. Dialogs the
' program opens with ShowDialog are created as their opener does and shown modeless.
Public Class OperatorsTests
    <Fact>
    Public Sub OperatorListShowsEveryOperatorFiltersBySearchAndRefreshes()
        Dim d = OpenOperators()
        OnUi(Sub()
                 Dim g = d.grid_operators
                 ' The four seeded operators appear in grid order. The straight limit caption
                 ' carries a trailing space, and amounts show with thousands separators and two
                 ' decimals.
                 Assert.Equal({"Northern Star Gaming Corp", "Bayside Amusement Inc", "Central Spill-over Pool", "Hillcrest Numbers Co"}, Cells(g, "companyname"))
                 Assert.Equal("Straight Limit ", g.Columns("straightlimit").Caption)
                 Assert.Equal("1,000.00", g.GetRowCellDisplayText(1, g.Columns("maxbet")))
                 ' The blocked column is loaded but hidden.
                 Assert.False(g.Columns("blocked").Visible)
                 ' The search matches more than the company name: "bai" and the id "OP4" each
                 ' narrow the list to one operator, and clearing the search shows all four again.
                 d.txtOperatorSearch.Text = "bai"
                 Assert.Equal({"Bayside Amusement Inc"}, Cells(g, "companyname"))
                 d.txtOperatorSearch.Text = "OP4"
                 Assert.Equal({"Hillcrest Numbers Co"}, Cells(g, "companyname"))
                 d.txtOperatorSearch.Text = ""
                 Assert.Equal(4, g.RowCount)
                 ' The operator is added straight to the server rather than through the form, so
                 ' the grid shows it only after the refresh.
                 Operators.setOperatorInfo("add", "", "Eastern Lucky Corp", "ELC", 5, 250, 900, 450, True, False)
                 d.sub_refresh.PerformClick()
                 Assert.Equal("Eastern Lucky Corp", g.GetRowCellValue(4, "companyname"))
             End Sub)
    End Sub

    <Fact>
    Public Sub OperatorIsAddedThenEditedToSpillOverWhichZeroesAndLocksItsLimits()
        Dim d = OpenOperators()
        OnUi(Sub()
                 ' In add mode, only the name, short name, max bet and straight limit are filled
                 ' in.
                 Dim f = OperatorForm(d, "add", "")
                 f.txtCompanyName.Text = "Eastern Lucky Corp"
                 f.txtShortName.Text = "ELC"
                 f.maxbet.Text = "250"
                 f.straightlimit.Text = "900"
                 f.active.Checked = True
                 f.cmdSaveInfo.PerformClick()
                 Assert.Equal("Message: Operator added.", LastMessage())
                 ' A successful add hides the form. The grid reloads with the new operator as the
                 ' fifth row, under the next id, OP5.
                 Assert.False(f.Visible)
                 Dim g = d.grid_operators
                 Assert.Equal(5, g.RowCount)
                 Assert.Equal("OP5", g.GetRowCellValue(4, "companyid"))
                 Assert.Equal("250.00", g.GetRowCellDisplayText(4, g.Columns("maxbet")))

                 ' The edit form loads OP5's stored values.
                 f = OperatorForm(d, "edit", "OP5")
                 Assert.Equal("Eastern Lucky Corp", f.txtCompanyName.Text)
                 Assert.True(f.active.Checked)
                 ' Ticking spill-over disables the limit fields at once, before any save.
                 f.spillover.Checked = True
                 Assert.False(f.maxbet.Enabled)
                 Assert.False(f.rumblelimit.Enabled)
                 f.cmdSaveInfo.PerformClick()
                 Assert.Equal("Message: Operator updated.", LastMessage())
                 ' On the server, all four limits of the spill-over operator are stored as 0.
                 Dim row = Operators.FetchOperators().Select("companyid = 'OP5'")(0)
                 Assert.True(CBool(row("spillover")))
                 Assert.Equal({0.0, 0.0, 0.0, 0.0}, {"minbet", "maxbet", "straightlimit", "rumblelimit"}.Select(Function(k) CDbl(row(k))).ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub OperatorFormRefusesEmptyNamesAndADuplicateAndStaysOpen()
        Dim d = OpenOperators()
        OnUi(Sub()
                 Dim f = OperatorForm(d, "add", "")
                 f.txtShortName.Text = "X"
                 f.cmdSaveInfo.PerformClick()
                 ' The company name is checked before the short name. Messages holds only this one
                 ' error because opening the tab cleared earlier ones.
                 Assert.Equal({"Error Message: Please enter company name"}, Messages)
                 ' This name differs from an existing one only in case and is still refused as a
                 ' duplicate. The form stays open and no operator is added.
                 f.txtCompanyName.Text = "bayside amusement inc"
                 f.txtShortName.Text = ""
                 f.cmdSaveInfo.PerformClick()
                 Assert.Equal("Error Message: Please enter company short name", LastMessage())
                 f.txtShortName.Text = "BA2"
                 f.cmdSaveInfo.PerformClick()
                 Assert.Equal("Message: Operator bayside amusement inc already exists.", LastMessage())
                 Assert.True(f.Visible)
                 f.Close()
                 Assert.Equal(4, Operators.FetchOperators().Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub SpillOverOperatorIsRefusedLimitsAndSoldouts()
        Dim d = OpenOperators()
        OnUi(Sub()
                 ' Row 2 is the spill-over operator. Both the limit and the sold-out actions are
                 ' refused for it, and no limit form opens.
                 d.grid_operators.FocusedRowHandle = 2
                 d.context_game_limit.PerformClick()
                 d.context_game_soldout.PerformClick()
                 Assert.Equal({"Error Message: Combination limit for this operator is not available",
                               "Error Message: Combination sold-out for this operator is not available"}, Messages)
                 Assert.False(telnotec.My.MyProject.Forms.frmGameLimit.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub AdminWithoutAreaEditOrAddRightsIsRefused()
        SignInRoot()
        Admin.setAdminAccount(False, "", "Clerk Dela Cruz", "09170000001", "clerk@example.com", "clerk", "clerk1", False, False, False, False, "allow_operator=True,allow_area=False")
        OnUi(Sub()
                 Login.LoadProfileInformation(Login.LoginRequest("clerk", "clerk1"))
                 ' After this sign-in, the dashboard shows the operator menu and hides the area
                 ' menu.
                 Dim d = Shown()
                 Assert.True(d.main_operator.Visible)
                 Assert.False(d.main_area.Visible)
                 d.main_operator.PerformClick()
                 ' Messages raised while opening the tab are cleared first. Each of the five
                 ' actions is then refused with the same access message.
                 Messages.Clear()
                 d.context_edit.PerformClick()
                 d.context_game_limit.PerformClick()
                 d.context_game_soldout.PerformClick()
                 d.cmdAreaMunicipal.PerformClick()
                 d.cmdAreaBarangay.PerformClick()
                 Assert.Equal(Enumerable.Repeat("Error Message: Access not allowed", 5), Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub GameLimitsTakeInsertedRowsRefuseDuplicatesAndAreSaved()
        Dim d = OpenOperators()
        OnUi(Sub()
                 ' Row 0 is OP1. Its 3D limits start with 1-2-3 and 7-7-7.
                 d.grid_operators.FocusedRowHandle = 0
                 d.context_game_limit.PerformClick()
                 Dim f = telnotec.My.MyProject.Forms.frmGameLimit
                 Assert.True(f.Visible)
                 Assert.Equal("Northern Star Gaming Corp", f.txtOperator.Text)
                 f.txtGame.EditValue = "3D"
                 Assert.Equal({"1-2-3", "7-7-7"}, Cells(f.gridView1, "combination"))
                 ' Insert adds a blank third row.
                 PressKey(f, Keys.Insert)
                 Assert.Equal(3, f.gridView1.RowCount)
                 ' A combination already in the list is refused, and so is 12-34, which does not
                 ' fit the 3D form. 4-5-6 and its amounts are accepted.
                 Assert.False(TypeCell(f.gridControl1, 2, "combination", "1-2-3"))
                 Assert.Equal("Combination already exists", Grid(f.gridControl1).CurrentCell.ErrorText)
                 Assert.False(TypeCell(f.gridControl1, 2, "combination", "12-34"))
                 Assert.True(TypeCell(f.gridControl1, 2, "combination", "4-5-6"))
                 Assert.True(TypeCell(f.gridControl1, 2, "straight", "75"))
                 Assert.True(TypeCell(f.gridControl1, 2, "rumble", "25"))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Game limits saved.", LastMessage())
                 ' After saving, the new row stays at the end of the list.
                 Assert.Equal({"1-2-3", "7-7-7", "4-5-6"}, Cells(f.gridView1, "combination"))
                 ' A game without limits shows one blank row, and one typed limit is saved.
                 f.txtGame.EditValue = "2D"
                 Assert.Equal({""}, Cells(f.gridView1, "combination"))
                 ' Saving the blank row is refused. A 2D pair such as 05-21 is then accepted and
                 ' saved.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter combination limit", LastMessage())
                 Assert.True(TypeCell(f.gridControl1, 0, "combination", "05-21"))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Game limits saved.", LastMessage())
                 f.Close()
                 ' Read back from the server, the 3D limit keeps the straight 75 and rumble 25
                 ' typed into the grid.
                 Dim saved = Games.FetchGameLimit("OP1", "3D").Select("combination = '4-5-6'")(0)
                 Assert.Equal({75.0, 25.0}, {CDbl(saved("straight")), CDbl(saved("rumble"))})
             End Sub)
    End Sub

    <Fact>
    Public Sub SoldoutsTakeInsertedRowsRefuseDuplicatesAndAreSaved()
        Dim d = OpenOperators()
        OnUi(Sub()
                 ' Row 1 is OP2. Its 2D sold-outs start with 13-13; the duplicate is refused and
                 ' 20-21 is added.
                 d.grid_operators.FocusedRowHandle = 1
                 d.context_game_soldout.PerformClick()
                 Dim f = telnotec.My.MyProject.Forms.frmGameSoldout
                 Assert.Equal("Bayside Amusement Inc", f.txtOperator.Text)
                 f.txtGame.EditValue = "2D"
                 Assert.Equal({"13-13"}, Cells(f.gridView1, "combination"))
                 PressKey(f, Keys.Insert)
                 Assert.False(TypeCell(f.gridControl1, 1, "combination", "13-13"))
                 Assert.True(TypeCell(f.gridControl1, 1, "combination", "20-21"))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Sold-out combinations saved.", LastMessage())
                 ' A game without sold-outs shows one blank row, and one typed combination is saved.
                 f.txtGame.EditValue = "3D"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter soldout combination", LastMessage())
                 Assert.True(TypeCell(f.gridControl1, 0, "combination", "4-5-6"))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Sold-out combinations saved.", LastMessage())
                 f.Close()
                 ' The server keeps both 2D combinations and the single 3D one.
                 Assert.Equal({"13-13", "20-21"}, Cells(Games.FetchGameSoldout("OP2", "2D"), "combination"))
                 Assert.Equal({"4-5-6"}, Cells(Games.FetchGameSoldout("OP2", "3D"), "combination"))
             End Sub)
    End Sub

    <Fact>
    Public Sub LimitAndSoldoutSaveNeedAGame()
        Dim d = OpenOperators()
        OnUi(Sub()
                 ' With the shared selected game emptied, each dialog opened for row 3 refuses to
                 ' save, so the same message appears twice.
                 selectedgame = ""
                 d.grid_operators.FocusedRowHandle = 3
                 d.context_game_limit.PerformClick()
                 telnotec.My.MyProject.Forms.frmGameLimit.cmdSave.PerformClick()
                 telnotec.My.MyProject.Forms.frmGameLimit.Close()
                 d.context_game_soldout.PerformClick()
                 telnotec.My.MyProject.Forms.frmGameSoldout.cmdSave.PerformClick()
                 telnotec.My.MyProject.Forms.frmGameSoldout.Close()
                 Assert.Equal(Enumerable.Repeat("Error Message: Please select game type", 2), Messages)
             End Sub)
    End Sub

    ''' <summary>Root signs in and opens the Operators page from the dashboard's menu.</summary>
    Private Function OpenOperators() As MainDashboard
        ' Signs in as root first, so each test starts with root's rights.
        SignInRoot()
        Dim d = OpenTab(Function(x) x.main_operator)
        ' Clears messages on the UI thread so each test sees only what its own actions raise.
        OnUi(Sub() Messages.Clear())
        Return d
    End Function

    ''' <summary>frmOperatorInfo as the toolbar Add / row menu Edit set it up, shown modeless.</summary>
    Private Function OperatorForm(d As MainDashboard, mode As String, companyid As String) As frmOperatorInfo
        Dim f = telnotec.My.MyProject.Forms.frmOperatorInfo
        ' "add" goes with an empty company id and "edit" with the operator's id, both set before
        ' the form is shown.
        f.mode = mode
        f.companyid = companyid
        ' The form is shown modeless with the dashboard as owner, so the test keeps running while
        ' it is open.
        f.Show(d)
        Return f
    End Function

    ''' <summary>Types text into a cell as a user does; False when the grid refuses it.</summary>
    Private Function TypeCell(g As GridControl, row As Integer, field As String, text As String) As Boolean
        Dim dgv = Grid(g)
        Dim cell = dgv(dgv.Columns(field).Index, row)
        ' The current cell moves only when it differs, and editing starts only when it is not
        ' already under way. A refused value leaves the cell in edit mode, and the next call types
        ' over it there.
        If dgv.CurrentCell IsNot cell Then dgv.CurrentCell = cell
        If Not dgv.IsCurrentCellInEditMode Then dgv.BeginEdit(True)
        dgv.EditingControl.Text = text
        ' EndEdit returns False when the grid's validation refuses the text.
        Return dgv.EndEdit()
    End Function
End Class
