' Creates or edits one agent account in a dialog. In edit mode it first fills the controls from
' the matching row of the cached DataAgents table. The chosen account type decides whether an
' upline gen coor or coordinator must be picked. Picking that upline loads its commission and 3D
' winning into the form fields, and the shared values typed for this account are subtracted from
' them to show what the upline keeps, in red when negative. Confirm runs its checks in a fixed
' order and sends everything through Agents.setAgentInfo; on an "OK" status it reloads the
' dashboard's agent list and closes. The municipal choice drives the barangay list.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports Newtonsoft.Json.Linq

Public Class frmAgentInfo
    ''' <summary>
    ''' Read by Load and cmdConfirm_Click, so it must be set before the form loads: "edit" fills the
    ''' controls from DataAgents, and "add" makes the password required.
    ''' </summary>
    Public mode As String
    ''' <summary>
    ''' Key matched against DataAgents rows in edit mode and passed unchanged to setAgentInfo.
    ''' </summary>
    Public accountid As String = ""
    ''' <summary>
    ''' Selected upline's commission; together with winning_3d it is set in
    ''' txtAgent_EditValueChanged and is the ceiling the shared values are checked against.
    ''' </summary>
    Private commission As Double = 0
    Private winning_3d As Double = 0
    ''' <summary>
    ''' Coordinator id loaded from the edited row; FilterAccountSetup puts it back into txtAgent
    ''' when account type index 2 is chosen.
    ''' </summary>
    Private coordinatorid As String = ""
    ''' <summary>
    ''' Holds the gencoorid column of the selected upline row, not that upline's own accountid; it
    ''' is sent to setAgentInfo and restored into txtAgent for account type index 1.
    ''' </summary>
    Private gencoorid As String = ""
    ''' <summary>
    ''' This account's own stored shares (0 in add mode); FilterAccountSetup writes them back into
    ''' the input boxes on every type change, so switching type does not lose them.
    ''' </summary>
    Private shared_commission As Double = 0
    Private shared_winning_3d As Double = 0


    ''' <summary>
    ''' Returns False for every key without calling the base class, so only Escape gets special
    ''' handling, which is closing the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If (keyData = Keys.Escape) Then
            Me.Close()
        End If
        Return False
    End Function


    ''' <summary>
    ''' Disposes the form once it is closed, so a new instance is needed to show it again.
    ''' </summary>
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each shared table is fetched only when it is still Nothing, then bound to its lookup; the
    ''' operator list is filtered to rows with spillover=0 and active=1.
    ''' </summary>
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        DevloadIcons(Me)

        If DataSelectOperator Is Nothing = True Then
            Operators.FetchSelectOperator()
        End If
        LoadToLookupEditFilter(DataSelectOperator, "companyname", "Operator", "spillover=0 and active=1", txtOperator, grid_operator)

        If DataMunicipal Is Nothing = True Then
            Area.FetchMunicipal()
        End If
        LoadToLookupEdit(DataMunicipal, "municipal", "Municipal", "", txtMunicipal, grid_municipal)

        If DataOperators Is Nothing = True Then
            Operators.FetchOperators()
        End If

        ' Linear scan for the row whose accountid matches; the first match wins, and if none
        ' matches the controls stay blank.
        If (mode = "edit") Then
            If (DataAgents.Rows.Count > 0) Then
                For i As Integer = 0 To DataAgents.Rows.Count - 1 Step 1
                    Dim row_accountid As String = DataAgents.Rows(i).Item("accountid").ToString()
                    If row_accountid = accountid Then
                        txtFullname.Text = DataAgents.Rows(i).Item("fullname").ToString()
                        txtMobile.Text = DataAgents.Rows(i).Item("mobilenumber").ToString()
                        radAccountType.EditValue = DataAgents.Rows(i).Item("accounttype").ToString()
                        ' A coordinator row shows its gencoorid as upline, any other row shows its
                        ' coordinatorid; setting EditValue raises txtAgent_EditValueChanged, which
                        ' loads that upline's commission and winning_3d.
                        txtAgent.EditValue = If(CBool(DataAgents.Rows(i).Item("iscoordinator").ToString()), DataAgents.Rows(i).Item("gencoorid").ToString(), DataAgents.Rows(i).Item("coordinatorid").ToString())
                        txtUsername.Text = DataAgents.Rows(i).Item("username").ToString()
                        coordinatorid = DataAgents.Rows(i).Item("coordinatorid").ToString()
                        ' CDbl needs numeric text in these columns; the values become the shares
                        ' FilterAccountSetup restores.
                        shared_commission = CDbl(DataAgents.Rows(i).Item("commission").ToString())
                        shared_winning_3d = CDbl(DataAgents.Rows(i).Item("winning3D").ToString())
                        txtSharedCommission.Text = DataAgents.Rows(i).Item("commission").ToString()
                        txtSharedCommission.Enabled = True
                        txtDownlineWining3D.Text = DataAgents.Rows(i).Item("winning3D").ToString()
                        txtDownlineWining3D.Enabled = True
                        txtOperator.EditValue = DataAgents.Rows(i).Item("operatorid").ToString()
                        txtMunicipal.EditValue = DataAgents.Rows(i).Item("muncode").ToString()
                        txtBarangay.EditValue = DataAgents.Rows(i).Item("brgycode").ToString()
                        booth_code.Text = DataAgents.Rows(i).Item("booth_code").ToString()
                        agent_code.Text = DataAgents.Rows(i).Item("agent_code").ToString()

                        ' Rebinds the barangay list to the municipal just set, so the stored
                        ' brgycode has rows to match.
                        LoadBarangay()
                        Exit For
                    End If
                Next
            End If

            ' Runs after the row is copied, so it restores the loaded shares and recomputes the
            ' remainders against the upline values.
            FilterAccountSetup()
            lblPassword.Text = "Change Password"
        Else
            lblPassword.Text = "Password"
        End If
    End Sub

    Private Sub txtAgent_EditValueChanged(sender As Object, e As EventArgs) Handles txtAgent.EditValueChanged
        If txtAgent.Text <> "" Then
            ' Looks up the chosen upline's row by accountid. Val reads the leading number, so
            ' "12.5" gives 12.5, while an empty result shows zero without changing commission or
            ' winning_3d.
            gencoorid = getTableFieldInfo(DataAgents, "accountid='" & txtAgent.EditValue & "'", "gencoorid")

            Dim coordinator_commission As String = getTableFieldInfo(DataAgents, "accountid='" & txtAgent.EditValue & "'", "commission")
            Dim coordinator_winning_3d As String = getTableFieldInfo(DataAgents, "accountid='" & txtAgent.EditValue & "'", "winning3D")
            If coordinator_commission.Length > 0 Then
                commission = Val(coordinator_commission)
                txtAgentCommission.Text = commission.ToString & "%"
            Else
                txtAgentCommission.Text = "0%"
            End If

            If coordinator_winning_3d.Length > 0 Then
                winning_3d = Val(coordinator_winning_3d)
                txtAgentWinning3d.Text = winning_3d.ToString

            Else
                txtAgentWinning3d.Text = "0"
            End If

        Else
            ' With no upline both ceilings drop to zero, so any shared value above 0 later fails
            ' the confirm checks.
            commission = 0
            winning_3d = 0
            txtAgentCommission.Text = "0%"
            txtAgentWinning3d.Text = "0"
        End If
    End Sub

    Private Sub txtSharedCommission_EditValueChanged(sender As Object, e As EventArgs) Handles txtSharedCommission.EditValueChanged
        ComputeCommission()
    End Sub

    ''' <summary>
    ''' Applies only to account types with an upline (index above 0). With an upline commission of
    ''' 20, a share of 5 shows "15%" and a share of 25 shows "-5%" in red; an empty box shows the
    ''' full 20%.
    ''' </summary>
    Public Sub ComputeCommission()
        If (radAccountType.SelectedIndex > 0) Then
            If txtSharedCommission.Text = "" Then
                txtAgentCommission.Text = commission.ToString & "%"
                txtAgentCommission.Properties.Appearance.ForeColor = DefaultForeColor
            Else
                Dim remaining_comm As Double = commission - Val(txtSharedCommission.Text)
                txtAgentCommission.Text = FormatNumber(remaining_comm.ToString, 0) & "%"
                txtAgentCommission.Properties.Appearance.ForeColor = If(Val(remaining_comm) < 0, Color.Red, DefaultForeColor)
            End If
        End If
    End Sub

    Private Sub txtDownlineWining3D_EditValueChanged(sender As Object, e As EventArgs) Handles txtDownlineWining3D.EditValueChanged
        ComputeWinning3D()
    End Sub

    ''' <summary>
    ''' Same scheme as ComputeCommission but without the percent sign: an upline winning of 100
    ''' minus a downline of 30 shows 70.
    ''' </summary>
    Public Sub ComputeWinning3D()
        If (radAccountType.SelectedIndex > 0) Then
            If txtDownlineWining3D.Text = "" Then
                txtAgentWinning3d.Text = winning_3d.ToString
                txtAgentWinning3d.Properties.Appearance.ForeColor = DefaultForeColor
            Else
                Dim remaining_3d As Double = winning_3d - Val(txtDownlineWining3D.Text)
                txtAgentWinning3d.Text = FormatNumber(remaining_3d.ToString, 0)
                txtAgentWinning3d.Properties.Appearance.ForeColor = If(Val(remaining_3d) < 0, Color.Red, DefaultForeColor)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Checks run top to bottom and stop at the first failure. Type index 3 needs a coordinator
    ''' just like index 2, and the password is required only in add mode; in edit mode a blank
    ''' password passes and is sent as an empty string.
    ''' </summary>
    Private Sub cmdConfirm_Click(sender As Object, e As EventArgs) Handles cmdConfirm.Click
        If txtFullname.Text = "" Then
            XtraMessageBox.Show("Please enter fullname", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFullname.Focus()
            Exit Sub
        ElseIf radAccountType.SelectedIndex = 1 And txtAgent.Text = "" Then
            XtraMessageBox.Show("Please select gen coor name", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAgent.Focus()
            Exit Sub
        ElseIf (radAccountType.SelectedIndex = 2 Or radAccountType.SelectedIndex = 3) And txtAgent.Text = "" Then
            XtraMessageBox.Show("Please select coordinator name", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAgent.Focus()
            Exit Sub
        ElseIf txtSharedCommission.Text.Length > 0 And radAccountType.SelectedIndex > 0 And Val(txtSharedCommission.Text) > commission Then
            XtraMessage("Shared Commission must not morethan maximum of coordinator commission", MessageBoxIcon.Error)
            Exit Sub
        ElseIf txtDownlineWining3D.Text.Length > 0 And radAccountType.SelectedIndex > 0 And Val(txtDownlineWining3D.Text) > winning_3d Then
            XtraMessage("Downline winning must not morethan maximum of coordinator winning amount", MessageBoxIcon.Error)
            Exit Sub
        ElseIf txtMunicipal.Text = "" Then
            XtraMessageBox.Show("Please select municipal", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMunicipal.Focus()
            Exit Sub
        ElseIf txtBarangay.Text = "" Then
            XtraMessageBox.Show("Please select barangay", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBarangay.Focus()
            Exit Sub
        ElseIf txtUsername.Text = "" Then
            XtraMessageBox.Show("Please enter username", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
            Exit Sub
        ElseIf txtUsername.Text.Length < 3 Then
            XtraMessageBox.Show("Please enter username at least 3 character", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
            Exit Sub
        ElseIf txtUsername.Text.Contains(" ") Then
            XtraMessageBox.Show("Please enter valid username! Space character is not valid", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
            Exit Sub
        ElseIf (mode = "add") And txtPassword.Text = "" Then
            XtraMessageBox.Show("Please enter password!", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
            Exit Sub
        ElseIf (txtPassword.Text.Length > 0) And (txtPassword.Text.Length < 6) Then
            XtraMessageBox.Show("Please enter password at least 6 character", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
            Exit Sub
        Else
            If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                showLoading()
                If IsConnectionAvailable() Then
                    ' This local variable hides the field of the same name; it is resolved by
                    ' matching txtAgent's displayed text against the fullname column of
                    ' DataAgents.
                    Dim coordinatorid As String = FetchComboBoxID(DataAgents, txtAgent.Text, "accountid", "fullname")
                    Dim response As JObject = Agents.setAgentInfo(mode, accountid, txtFullname.Text, txtMobile.Text, CStr(radAccountType.EditValue), gencoorid, coordinatorid, CDbl(txtSharedCommission.EditValue), CDbl(txtDownlineWining3D.EditValue), CStr(txtOperator.EditValue), CStr(txtMunicipal.EditValue), CStr(txtBarangay.EditValue), booth_code.Text, agent_code.Text, txtUsername.Text, txtPassword.Text)
                    hideLoading()
                    ' When the response is Nothing, the form stays open and no message is shown.
                    If response Is Nothing = False Then
                        hideLoading()
                        If JsonToken(response, "status") = "OK" Then
                            ' The dashboard's agent list is reloaded before the form closes, so it
                            ' includes the saved account.
                            My.Forms.MainDashboard.LoadAgents(False)
                            XtraMessage(CStr(JsonToken(response, "message")), MessageBoxIcon.Information)
                            Me.Close()
                        Else
                            XtraMessage(CStr(JsonToken(response, "message")), MessageBoxIcon.Error)
                        End If
                    End If
                Else
                    hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    Private Sub radAccountType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles radAccountType.SelectedIndexChanged
        FilterAccountSetup()
    End Sub

    ''' <summary>
    ''' Index 0 means no upline: it clears and disables the picker and shows 100% and 0. Indexes 1
    ''' and 2 restore the saved upline id and shares and bind the picker with different flags, and
    ''' any other index only recomputes.
    ''' </summary>
    Private Sub FilterAccountSetup()
        If radAccountType.SelectedIndex = 0 Then
            txtAgent.Properties.DataSource = Nothing
            txtAgent.Text = ""
            lblAgent.Text = "Not Applicable"
            txtAgent.Enabled = False
            CommissionSetup(True)
            txtAgentCommission.Text = "100%"
            txtSharedCommission.Text = CStr(shared_commission)
            txtAgentWinning3d.Text = "0"
            txtDownlineWining3D.Text = CStr(shared_winning_3d)

        ElseIf radAccountType.SelectedIndex = 1 Then 'gen coorr
            lblAgent.Text = "Select Gen Coor"
            txtAgent.Enabled = True
            CommissionSetup(True)
            ' Setting EditValue raises txtAgent_EditValueChanged, which refreshes commission and
            ' winning_3d before the next lines display them.
            txtAgent.EditValue = gencoorid
            txtAgentCommission.Text = commission.ToString & "%"
            txtAgentCommission.Properties.Appearance.ForeColor = DefaultForeColor
            txtSharedCommission.Text = CStr(shared_commission)
            txtAgentWinning3d.Text = winning_3d.ToString
            txtAgentWinning3d.Properties.Appearance.ForeColor = DefaultForeColor
            txtDownlineWining3D.Text = CStr(shared_winning_3d)
            LoadAgentToLookupSearch(True, True, False, txtAgent, grid_agent)

        ElseIf radAccountType.SelectedIndex = 2 Then 'coor
            lblAgent.Text = "Select Coordinator"
            txtAgent.Enabled = True
            CommissionSetup(True)
            txtAgent.EditValue = coordinatorid
            txtAgentCommission.Text = commission.ToString & "%"
            txtAgentCommission.Properties.Appearance.ForeColor = DefaultForeColor
            txtSharedCommission.Text = CStr(shared_commission)
            txtAgentWinning3d.Text = winning_3d.ToString
            txtAgentWinning3d.Properties.Appearance.ForeColor = DefaultForeColor
            txtDownlineWining3D.Text = CStr(shared_winning_3d)
            LoadAgentToLookupSearch(True, False, True, txtAgent, grid_agent)

        End If

        ' For index 0 both calls return without changes, keeping the 100% and 0 shown above; for
        ' types with an upline they replace the plain ceilings with remainders.
        ComputeCommission()
        ComputeWinning3D()
    End Sub

    ''' <summary>
    ''' In this form it is only called with True, and that path sets the label alone without
    ''' re-enabling txtAgentCommission.
    ''' </summary>
    Private Sub CommissionSetup(enable As Boolean)
        If (enable = True) Then
            labelCommission.Text = "Enter Shared Commission"
            labelCommission.ForeColor = Color.DimGray
        Else
            labelCommission.Text = "Shared commission not applicable"
            labelCommission.ForeColor = Color.OrangeRed
            txtAgentCommission.Enabled = False
        End If
    End Sub

    Private Sub txtMunicipal_EditValueChanged(sender As Object, e As EventArgs) Handles txtMunicipal.EditValueChanged
        ' Returns early when the dropdown's focused row has no muncode, leaving the barangay list
        ' as it was.
        If txtMunicipal.Properties.View.GetFocusedRowCellValue("muncode") Is Nothing = True Then Exit Sub
        LoadBarangay()
    End Sub

    ''' <summary>
    ''' Fetches the barangay table once, then filters it to the selected municipal's muncode.
    ''' </summary>
    Private Sub LoadBarangay()
        If DataBarangay Is Nothing = True Then
            Area.FetchBarangay()
        End If
        LoadLookupSearchFilter(DataBarangay, "barangay", "Barangay", "muncode='" & txtMunicipal.EditValue & "'", txtBarangay, grid_barangay)
    End Sub

End Class
