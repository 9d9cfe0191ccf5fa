' Areas (J28 municipals, J29 barangays), signed in as root. The menu opens these dialogs with
' ShowDialog, so the tests create them as the menu does and show them modeless.
Public Class AreaTests
    <Fact>
    Public Sub MunicipalsAreAddedEditedAndDeleted()
        SignInRoot()
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmMunicipal
                 f.Show(Dashboard())
                 Dim v = f.Gridview1
                 ' The seeded municipals are listed in name order. Rows added or renamed below
                 ' keep that order, and the row handles used later rely on it.
                 Assert.Equal({"Del Pilar", "Mabini", "San Isidro", "Santa Cruz"}, Cells(v, "municipal"))
                 ' With the name box empty, Save is refused and no row is added; the count reaches
                 ' five only after the valid save.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter municipal name", LastMessage())
                 f.txtMunicipal.Text = "Magsaysay"
                 f.cmdSave.PerformClick()
                 Assert.Equal(5, v.RowCount)
                 ' Edit on row 0 loads Del Pilar into the box, so the next Save renames that row
                 ' instead of adding one, and the list stays at five names.
                 v.FocusedRowHandle = 0
                 f.context_edit.PerformClick()
                 Assert.Equal("Del Pilar", f.txtMunicipal.Text)
                 f.txtMunicipal.Text = "Del Pilar Norte"
                 f.cmdSave.PerformClick()
                 Assert.Equal({"Del Pilar Norte", "Mabini", "Magsaysay", "San Isidro", "Santa Cruz"}, Cells(v, "municipal"))
                 ' In name order Magsaysay is now third, so handle 2 picks it.
                 v.FocusedRowHandle = 2
                 f.context_delete.PerformClick()
                 Assert.Equal("Message: Magsaysay has been deleted.", LastMessage())
                 ' With Magsaysay gone, San Isidro moves up to handle 2, and its delete is
                 ' refused.
                 v.FocusedRowHandle = 2
                 f.context_delete.PerformClick()
                 Assert.Equal("Message: San Isidro still has barangays or agents.", LastMessage())
                 f.context_refresh.PerformClick()
                 f.Close()
                 ' Reading Area.FetchMunicipal after the form closes checks that the add, rename
                 ' and delete reached the data and not just the grid.
                 Assert.Equal({"Del Pilar Norte", "Mabini", "San Isidro", "Santa Cruz"}, Cells(Area.FetchMunicipal(), "municipal"))
             End Sub)
    End Sub

    <Fact>
    Public Sub EscapeCancelsAMunicipalEditSoTheNextSaveAdds()
        SignInRoot()
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmMunicipal
                 f.Show(Dashboard())
                 f.Gridview1.FocusedRowHandle = 1
                 f.context_edit.PerformClick()
                 ' Colours are compared by ARGB because Color equality also compares names. The
                 ' light green marks edit mode.
                 Assert.Equal(Color.FromArgb(192, 255, 192).ToArgb(), f.cmdSave.BackColor.ToArgb())
                 ' The first Escape only leaves edit mode: the form stays open, the colour is
                 ' reset and the box is cleared.
                 PressKey(f, Keys.Escape)
                 Assert.True(f.Visible)
                 Assert.NotEqual(Color.FromArgb(192, 255, 192).ToArgb(), f.cmdSave.BackColor.ToArgb())
                 Assert.Equal("", f.txtMunicipal.Text)
                 f.txtMunicipal.Text = "Mabini East"
                 f.cmdSave.PerformClick()
                 ' With no edit under way, Escape closes the form.
                 PressKey(f, Keys.Escape)
                 Assert.False(f.Visible)
                 ' Mabini East is a new row and Mabini is unchanged, so after the cancelled edit
                 ' the save added a row.
                 Assert.Equal({"Del Pilar", "Mabini", "Mabini East", "San Isidro", "Santa Cruz"}, Cells(Area.FetchMunicipal(), "municipal"))
             End Sub)
    End Sub

    <Fact>
    Public Sub BarangaysOfAMunicipalAreListedAddedEditedAndDeleted()
        SignInRoot()
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmBarangay
                 f.Show(Dashboard())
                 Dim v = f.Gridview1
                 f.txtBarangay.Text = "Santo Nino"
                 f.cmdSave.PerformClick()
                 ' A barangay name alone is not enough; with no municipal chosen, the save is
                 ' refused.
                 Assert.Equal("Error Message: Please select municipal", LastMessage())
                 f.txtMunicipal.EditValue = "M1"
                 Assert.Equal({"Bagong Silang", "Poblacion", "San Roque"}, Cells(v, "barangay"))
                 ' The name typed earlier is still in the box, so this save adds it under M1.
                 f.cmdSave.PerformClick()
                 Assert.Equal({"Bagong Silang", "Poblacion", "San Roque", "Santo Nino"}, Cells(v, "barangay"))
                 ' The successful save emptied the box, so a second save is refused.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter barangay name", LastMessage())
                 v.FocusedRowHandle = 3
                 f.context_edit.PerformClick()
                 f.txtBarangay.Text = "Santo Nino East"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Santo Nino East", v.GetRowCellValue(3, "barangay"))
                 ' CopyToDataTable throws when no row matches, so this passes only if the renamed
                 ' row was stored under M1 with the code B8 it got when added.
                 Assert.Equal({"B8"}, Cells(Area.FetchBarangay().Select("barangay = 'Santo Nino East' and muncode = 'M1'").CopyToDataTable(), "brgycode"))
                 v.FocusedRowHandle = 3
                 f.context_delete.PerformClick()
                 Assert.Equal("Message: Santo Nino East has been deleted.", LastMessage())
                 v.FocusedRowHandle = 1
                 f.context_delete.PerformClick()
                 Assert.Equal("Message: Poblacion still has agents.", LastMessage())
                 Assert.Equal({"Bagong Silang", "Poblacion", "San Roque"}, Cells(v, "barangay"))
                 f.txtMunicipal.EditValue = "M4"
                 ' M4 has no barangays, so the grid shows one row whose Message column holds the
                 ' no-record text.
                 Assert.Equal("No record found!", v.GetRowCellValue(0, "Message"))
                 f.Close()
             End Sub)
    End Sub
End Class
