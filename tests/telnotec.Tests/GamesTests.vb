''' <summary>Games tab (J39-J44): the list, its search, the game, current-draw and draw-schedule dialogs.</summary>
Public Class GamesTests

    Private Shared Function GamesTab() As MainDashboard
        Return OpenTab(Function(x) x.main_game)
    End Function

    ''' <summary>Types a value into a grid cell as the user does (edit, then leave the cell); returns the cell's error text.</summary>
    Private Shared Function TypeCell(gc As GridControl, row As Integer, field As String, value As String) As String
        ' Focuses the grid, makes the named column of the given row current, and starts editing
        ' with the old text selected, so the typed value replaces it.
        Dim g = Grid(gc)
        g.Focus()
        g.CurrentCell = g(field, row)
        g.BeginEdit(True)
        g.EditingControl.Text = value
        ' EndEdit returns False when validation refuses the value, and only then is the cell's
        ' error text read. An accepted edit gives an empty string.
        Dim err = If(g.EndEdit(), "", g.CurrentCell.ErrorText)
        ' Cancelling and then ending again drops a refused value still in the editor, so the next
        ' call starts on a cell that is not being edited.
        g.CancelEdit()
        g.EndEdit()
        Return err
    End Function

    <Fact>
    Public Sub GamesTabListsEveryGameWithItsStatusAndWinAmount()
        SignInRoot()
        OnUi(Sub()
                 Dim v = GamesTab().grid_games
                 ' The games appear in stored order, each with its status text. The win amount
                 ' shows two decimals, 450.00 for the first game.
                 Assert.Equal({"3D", "2D", "3DX"}, CellValues(v, "gameid"))
                 Assert.Equal({"ENABLED", "ENABLED", "DISABLED"}, CellValues(v, "status"))
                 Assert.Equal("Win Amount", v.Columns("winamount").Caption)
                 Assert.Equal("450.00", v.GetRowCellDisplayText(0, v.Columns("winamount")))
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchFiltersTheGamesAndIsClearedBeforeAnotherTabBindsItsRows()
        SignInRoot()
        OnUi(Sub()
                 Dim d = GamesTab()
                 ' The search also matches the status, so "disab" leaves only the disabled game.
                 d.txtGameSearch.Text = "disab"
                 Assert.Equal({"3DX"}, CellValues(d.grid_games, "gameid"))
                 ' The quote and the percent sign are dropped from the search text, so the
                 ' remaining "2D" narrows the list to one game.
                 d.txtGameSearch.Text = "'2D%"
                 Assert.Equal({"2D"}, CellValues(d.grid_games, "gameid"))
                 ' bs_games also carries the draw tab's bets, which have no status column for that filter.
                 d.main_draw.PerformClick()
                 ' Switching to the draw tab empties the games search before the draw report binds
                 ' its rows.
                 Assert.Equal("", d.txtGameSearch.Text)
                 d.txtDrawOperator.EditValue = "OP2"
                 d.txtDrawGame.EditValue = "3D"
                 d.cmdDrawReport.PerformClick()
                 ' OP2 has four 3D bet rows. Returning to the games tab shows all three games, not
                 ' a filtered list.
                 Assert.Equal(4, d.grid_draw.RowCount)
                 d.main_game.PerformClick()
                 Assert.Equal(3, d.grid_games.RowCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddedGameKeepsItsImagesAsPngAndAnEditUpdatesIt()
        SignInRoot()
        ' The icon URL is captured inside the UI block and downloaded after it, off the UI thread.
        Dim iconUrl As String = ""
        OnUi(Sub()
                 Dim d = GamesTab()
                 Dim f = telnotec.My.MyProject.Forms.frmGameInfo
                 ' With edit set to False the form adds a game. The icon gets one red pixel so the
                 ' stored image can be checked pixel for pixel.
                 f.edit = False
                 f.Show()
                 f.gameid.Text = "4D"
                 f.gamename.Text = "4D Lotto"
                 f.digit.Text = "4"
                 f.mindigit.Text = "0"
                 f.maxdigit.Text = "9"
                 f.winamount.Text = "5000"
                 Dim icon As New Bitmap(64, 64)
                 icon.SetPixel(10, 20, Color.Red)
                 f.imgIcon.Image = icon
                 f.imgBanner.Image = New Bitmap(970, 440)
                 ' Saving adds the game, closes the form and appends 4D after the existing three
                 ' games.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Game added.", LastMessage())
                 Assert.True(f.IsDisposed)
                 Assert.Equal({"3D", "2D", "3DX", "4D"}, CellValues(d.grid_games, "gameid"))
                 ' DataGameList holds the games as last loaded, including the stored icon URL of
                 ' the new game.
                 iconUrl = DataGameList.Select("gameid='4D'")(0)("icon_url").ToString()
                 ' Edit a game without images: its Load would otherwise fetch them with LoadAsync.
                 Dim e = telnotec.My.MyProject.Forms.frmGameInfo
                 ' In edit mode the id field is read-only and the form is filled from the game
                 ' named by id.
                 e.edit = True
                 e.id = "2D"
                 e.Show()
                 Assert.True(e.gameid.ReadOnly)
                 Assert.Equal("2D Lotto", e.gamename.Text)
                 e.winamount.Text = "420"
                 e.cmdSave.PerformClick()
                 Assert.Equal("Message: Game updated.", LastMessage())
             End Sub)
        ' The downloaded icon keeps its 64 by 64 size and the exact red pixel at (10, 20), which a
        ' lossless format such as PNG preserves.
        Using img = Image.FromStream(New IO.MemoryStream(New Net.WebClient().DownloadData(iconUrl)))
            Assert.Equal(New Size(64, 64), img.Size)
            Assert.Equal(Color.Red.ToArgb(), CType(img, Bitmap).GetPixel(10, 20).ToArgb())
        End Using
        ' The edited win amount of 420 is read back from the server.
        Assert.Equal(420.0, CDbl(Games.FetchGames().Select("gameid='2D'")(0)("winamount")))
    End Sub

    <Fact>
    Public Sub GameFormRefusesAMissingNameADuplicateIdAndAUserWithoutTheRight()
        SignInRoot()
        OnUi(Sub()
                 GamesTab()
                 Dim f = telnotec.My.MyProject.Forms.frmGameInfo
                 ' A duplicate id with no name is refused for the missing name first. Once the
                 ' name and numbers are filled in, the id 3D is refused as existing and the form
                 ' stays open.
                 f.edit = False
                 f.Show()
                 f.gameid.Text = "3D"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter game name", LastMessage())
                 f.gamename.Text = "Another 3D"
                 f.digit.Text = "3"
                 f.maxdigit.Text = "9"
                 f.winamount.Text = "100"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Game id 3D already exists.", LastMessage())
                 Assert.True(f.Visible)
                 f.Close()
             End Sub)
        ' An admin with the games menu but without the add right.
        Admin.setAdminAccount(False, "", "Games Clerk", "09170000002", "games@example.com", "gclerk", "clerk1", False, False, True, True, "allow_games=1")
        Login.LoadProfileInformation(Login.LoginRequest("gclerk", "clerk1"))
        OnUi(Sub()
                 ' For this account the add menu item is refused before any form opens.
                 GamesTab().sub_game_add.PerformClick()
                 Assert.Equal("Error Message: Access not allowed", LastMessage())
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheFocusedGameOnlyAfterConfirmation()
        SignInRoot()
        OnUi(Sub()
                 Dim d = GamesTab()
                 ' Row handle 2 is the third game, 3DX. Answering the confirmation No leaves all
                 ' three rows; answering Yes deletes the game and names it in the message.
                 d.grid_games.FocusedRowHandle = 2
                 Answer = DialogResult.No
                 d.context_game_delete.PerformClick()
                 Assert.Equal(3, d.grid_games.RowCount)
                 Answer = DialogResult.Yes
                 d.context_game_delete.PerformClick()
                 Assert.Equal("Message: 3D Express has been deleted.", LastMessage())
                 Assert.Equal({"3D", "2D"}, CellValues(d.grid_games, "gameid"))
             End Sub)
        ' Afterwards the server holds two games.
        Assert.Equal(2, Games.FetchGames().Rows.Count)
    End Sub

    <Fact>
    Public Sub CurrentDrawDialogShowsAndSetsTheGamesDraw()
        SignInRoot()
        ' Computed outside the UI block so the expected message and the stored value use the same
        ' date text.
        Dim tomorrow = Today.AddDays(1).ToString("yyyy-MM-dd")
        OnUi(Sub()
                 GamesTab()
                 Dim f = telnotec.My.MyProject.Forms.frmCurrentDraw
                 f.gameid = "2D"
                 f.Show()
                 ' The dialog opens with the game's name, its current 4PM draw and today's date.
                 Assert.Equal("2D Lotto", f.txtGame.Text)
                 Assert.Equal("4PM", f.txtSchedule.Text)
                 Assert.Equal(Today, CDate(f.txtDateDraw.EditValue))
                 f.txtSchedule.EditValue = "9PM"
                 f.txtDateDraw.EditValue = Today.AddDays(1)
                 f.cmdSave.PerformClick()
                 ' Saving stores the new date and draw on the game, writes the date as yyyy-MM-dd
                 ' in the message, and disposes the form.
                 Assert.Equal("Message: Current draw of 2D Lotto set to " & tomorrow & " 9PM.", LastMessage())
                 Assert.True(f.IsDisposed)
             End Sub)
        Dim g = Games.FetchGames().Select("gameid='2D'")(0)
        Assert.Equal({tomorrow, "9PM"}, {g("datedraw").ToString(), g("drawsched").ToString()})
    End Sub

    <Fact>
    Public Sub DrawScheduleTakesANewRowRefusesADuplicateAndSavesIt()
        SignInRoot()
        OnUi(Sub()
                 GamesTab()
                 Dim f = telnotec.My.MyProject.Forms.frmDrawSchedule
                 f.gameid = "3D"
                 f.Show()
                 ' The 3D game starts with three draws.
                 Assert.Equal({"2PM", "5PM", "9PM"}, CellValues(f.gridView1, "drawname"))
                 ' The grid's embedded navigator (UseEmbeddedNavigator) adds a row.
                 f.gridControl1.Controls.Find("Append", True).OfType(Of Button)().First().PerformClick()
                 ' The appended blank row has index 3.
                 Assert.Equal(4, f.gridView1.RowCount)
                 ' The new row may not reuse an existing draw name or sequence. Sequence 4 and
                 ' 11PM are accepted, then both cutoff times in hh:mm:ss form.
                 Assert.Equal("draw name already exists", TypeCell(f.gridControl1, 3, "drawname", "5PM"))
                 Assert.Equal("sequence already exists", TypeCell(f.gridControl1, 3, "sequence", "3"))
                 Assert.Equal("", TypeCell(f.gridControl1, 3, "sequence", "4"))
                 Assert.Equal("", TypeCell(f.gridControl1, 3, "drawname", "11PM"))
                 Assert.Equal("", TypeCell(f.gridControl1, 3, "cutoffbegin", "21:00:00"))
                 Assert.Equal("", TypeCell(f.gridControl1, 3, "cutoffend", "22:30:00"))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Draw schedule saved.", LastMessage())
                 ' After saving, the grid still shows the four rows.
                 Assert.Equal(4, f.gridView1.RowCount)
                 f.Close()
             End Sub)
        Dim rows = Games.FetchGameSchedule("3D").Select("drawname='11PM'")
        ' Read back from the server, the new draw has sequence 4 and its two cutoff times.
        Assert.Equal({"4", "21:00:00", "22:30:00"}, {rows(0)("sequence").ToString(), rows(0)("cutoffbegin").ToString(), rows(0)("cutoffend").ToString()})
        ' A game without draws shows one blank row; one typed draw is saved.
        Games.SetGameInfo(False, "4D", "4D Lotto", 4, 0, 9, 5000, False, "", Nothing, "", Nothing)
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmDrawSchedule
                 f.gameid = "4D"
                 f.Show()
                 Assert.Equal({""}, CellValues(f.gridView1, "drawname"))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter game schedule", LastMessage())
                 ' Only the draw name and the cutoffs are typed for the single row; no sequence is
                 ' entered.
                 Assert.Equal("", TypeCell(f.gridControl1, 0, "drawname", "8PM"))
                 Assert.Equal("", TypeCell(f.gridControl1, 0, "cutoffbegin", "18:00:00"))
                 Assert.Equal("", TypeCell(f.gridControl1, 0, "cutoffend", "19:30:00"))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Draw schedule saved.", LastMessage())
                 f.Close()
             End Sub)
        ' The saved rows are copied into a table so that the same cell helper can read their draw
        ' names.
        Assert.Equal({"8PM"}, Cells(Games.FetchGameSchedule("4D").Select("gameid='4D'").CopyToDataTable(), "drawname"))
    End Sub
End Class
