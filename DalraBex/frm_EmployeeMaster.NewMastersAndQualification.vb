' Six Leave handlers follow one path for the master-data combos. Each looks up the typed text in
' its cached table, checks whether creating that master is allowed, and offers to create it
' through a frm_CommonMaster dialog. It then re-reads the master and rebinds the combo. The
' qualification and experience grids load every row from their master and keep a filtered copy for
' the employee in intMaxEmpId. btn_NewQ appends an editable blank qualification row through
' AddRow_Qualification. FillGrid_Qualification uses the qualification names that
' FillCombo_Qualification collects in Arr, so FillCombo_Qualification must run first.
Imports BAL_SecurityReports.Class1

Partial Public Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form

    Private Sub ddl_Designation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Designation.Leave
        Dim Dr_Select() As DataRow
        Try
            ' The typed text is trimmed and each single quote doubled so it stays inside the
            ' quoted filter literal; for example O'Neil becomes the filter name='O''Neil'.
            ' Matching follows DataTable.Select rules, which ignore case unless the table's
            ' CaseSensitive is set.
            Dr_Select = Dt_Desig.Select("name='" & ddl_Designation.Text.Trim.Replace("'", "''") & "'")
            ' Blank or whitespace-only text is accepted without a prompt, and a name that matches
            ' an existing row needs no further action.
            If Dr_Select.Length = 0 And ddl_Designation.Text.Trim <> "" Then

                ' Get_FormId runs before intFormID is read below, and Check_Master_Restriction
                ' runs before blnMasterCreationDisable is tested, so this order must be kept.
                Get_FormId("DESIGNATION")
                Dim frm_clsBal1 As UserAccess = New UserAccess(intFormID, intGlobalUserID, strDatabaseType)
                Call frm_clsBal1.Check_Master_Restriction(intFormID, intGlobalUserID)

                ' When creation is denied the unknown text is wiped and focus returned, so the
                ' combo cannot keep a name that has no master row.
                If blnMasterCreationDisable = True Then
                    MessageBox.Show("Sorry Designation Creation is Denied...", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ddl_Designation.Text = ""
                    ddl_Designation.Focus()
                    Exit Sub
                End If

                If MessageBox.Show("Do You Wish To Create New Designation ?", "Designation Name Not Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objfrm_board As frm_CommonMaster
                    ' The dialog opens in "NEW" mode for the DESIGNATION master with the trimmed
                    ' typed name passed in.
                    objfrm_board = New frm_CommonMaster("NEW", "Designation Master (New)", "Name", "DESIGNATION", 0, Nothing, ddl_Designation.Text.Trim(), strDatabaseType)
                    objfrm_board.ShowInTaskbar = False
                    ' ShowDialog blocks until the dialog closes. The master is then re-read
                    ' whether or not a record was saved.
                    objfrm_board.ShowDialog()

                    Dt_Desig = New DataTable
                    ' This handler passes intGlobalUserID as the last constructor argument, while
                    ' the other masters in this file pass 1.
                    Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "DESIGNATION", strDatabaseType, intGlobalUserID)
                        ' The returned DataSet is expected to hold a table named "Master_info";
                        ' the other master loads in this file read the same table name.
                        Dt_Desig = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")
                    End Using


                    ' The selection and items are cleared before the source table is reassigned,
                    ' so the rebuilt list holds only the freshly loaded names.
                    ddl_Designation.SelectedIndex = -1
                    ddl_Designation.Items.Clear()
                    ddl_Designation.LoadingType = CustomComboBox.CaricamentoCombo.DatiDaCodice
                    ' SourceDataString names the "name" column as the one to display, matching the
                    ' column the Select filter above searches.
                    ddl_Designation.SourceDataString = New String(0) {"name"}
                    ddl_Designation.SourceDataTable = Dt_Desig
                    ddl_Designation.Focus()
                Else
                    ' Declining the prompt clears the text so an unknown designation is not left
                    ' in the field.
                    ddl_Designation.Text = ""
                End If
            End If

        Catch ex As Exception
            ' Any failure in lookup, dialog or reload is shown as a message and the handler ends
            ' with the combo left as it was.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same check, permission, prompt and reload flow as the designation handler, for
    ''' the GRADE master.
    ''' </summary>
    Private Sub ddl_Grade_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Grade.Leave
        Dim Dr_Select() As DataRow
        Try
            Dr_Select = Dt_Grade.Select("name='" & ddl_Grade.Text.Trim.Replace("'", "''") & "'")
            If Dr_Select.Length = 0 And ddl_Grade.Text.Trim <> "" Then

                Get_FormId("GRADE")
                Dim frm_clsBal1 As UserAccess = New UserAccess(intFormID, intGlobalUserID, strDatabaseType)
                Call frm_clsBal1.Check_Master_Restriction(intFormID, intGlobalUserID)

                If blnMasterCreationDisable = True Then
                    MessageBox.Show("Sorry Grade Creation is Denied...", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ddl_Grade.Text = ""
                    ddl_Grade.Focus()
                    Exit Sub
                End If

                If MessageBox.Show("Do You Wish To Create New Employee Grade ?", "Grade Name Not Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objfrm_board As frm_CommonMaster
                    ' The raw combo text, not the trimmed text used in the lookup, is passed to
                    ' the dialog as the proposed name.
                    objfrm_board = New frm_CommonMaster("NEW", "Grade Master (New)", "Name", "GRADE", 0, Nothing, ddl_Grade.Text, strDatabaseType)
                    objfrm_board.ShowInTaskbar = False
                    objfrm_board.ShowDialog()

                    Dt_Grade = New DataTable
                    Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "GRADE", strDatabaseType, 1)
                        Dt_Grade = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")
                    End Using


                    ddl_Grade.SelectedIndex = -1
                    ddl_Grade.Items.Clear()
                    ddl_Grade.LoadingType = CustomComboBox.CaricamentoCombo.DatiDaCodice
                    ddl_Grade.SourceDataString = New String(0) {"name"}
                    ddl_Grade.SourceDataTable = Dt_Grade
                    ddl_Grade.Focus()
                Else
                    ddl_Grade.Text = ""
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same check, permission, prompt and reload flow as the designation handler, for
    ''' the BLOODGROUP master.
    ''' </summary>
    Private Sub ddl_Blood_Grp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Blood_Grp.Leave
        Dim Dr_Select() As DataRow
        Try
            Dr_Select = Dt_BloodGrp.Select("name='" & ddl_Blood_Grp.Text.Trim.Replace("'", "''") & "'")
            If Dr_Select.Length = 0 And ddl_Blood_Grp.Text.Trim <> "" Then

                Get_FormId("BLOODGROUP")
                Dim frm_clsBal1 As UserAccess = New UserAccess(intFormID, intGlobalUserID, strDatabaseType)
                Call frm_clsBal1.Check_Master_Restriction(intFormID, intGlobalUserID)

                If blnMasterCreationDisable = True Then
                    MessageBox.Show("Sorry Blood Group Creation is Denied...", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ddl_Blood_Grp.Text = ""
                    ddl_Blood_Grp.Focus()
                    Exit Sub
                End If

                If MessageBox.Show("Do You Wish To Create New Blood Group ?", "Blood Group Name Not Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objfrm_board As frm_CommonMaster
                    ' As with grade, the untrimmed combo text is passed to the dialog.
                    objfrm_board = New frm_CommonMaster("NEW", "Blood Group Master (New)", "Name", "BLOODGROUP", 0, Nothing, ddl_Blood_Grp.Text, strDatabaseType)
                    objfrm_board.ShowInTaskbar = False
                    objfrm_board.ShowDialog()

                    Dt_BloodGrp = New DataTable
                    Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "BLOODGROUP", strDatabaseType, 1)
                        Dt_BloodGrp = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")
                    End Using


                    ddl_Blood_Grp.SelectedIndex = -1
                    ddl_Blood_Grp.Items.Clear()
                    ddl_Blood_Grp.LoadingType = CustomComboBox.CaricamentoCombo.DatiDaCodice
                    ddl_Blood_Grp.SourceDataString = New String(0) {"name"}
                    ddl_Blood_Grp.SourceDataTable = Dt_BloodGrp
                    ddl_Blood_Grp.Focus()
                Else
                    ddl_Blood_Grp.Text = ""
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same check, permission, prompt and reload flow as the designation handler, for
    ''' the SOCIALSTATUS master.
    ''' </summary>
    Private Sub ddl_Social_Status_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Social_Status.Leave
        Dim Dr_Select() As DataRow
        Try
            Dr_Select = Dt_Social_Status.Select("name='" & ddl_Social_Status.Text.Trim.Replace("'", "''") & "'")
            If Dr_Select.Length = 0 And ddl_Social_Status.Text.Trim <> "" Then

                Get_FormId("SOCIALSTATUS")
                Dim frm_clsBal1 As UserAccess = New UserAccess(intFormID, intGlobalUserID, strDatabaseType)
                Call frm_clsBal1.Check_Master_Restriction(intFormID, intGlobalUserID)

                If blnMasterCreationDisable = True Then
                    MessageBox.Show("Sorry Social Status Creation is Denied...", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ddl_Social_Status.Text = ""
                    ddl_Social_Status.Focus()
                    Exit Sub
                End If

                If MessageBox.Show("Do You Wish To Create New Social Status ?", "Social Status Name Not Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objfrm_board As frm_CommonMaster
                    objfrm_board = New frm_CommonMaster("NEW", "Social Status Master (New)", "Name", "SOCIALSTATUS", 0, Nothing, ddl_Social_Status.Text, strDatabaseType)
                    objfrm_board.ShowInTaskbar = False
                    objfrm_board.ShowDialog()

                    Dt_Social_Status = New DataTable
                    Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "SOCIALSTATUS", strDatabaseType, 1)
                        Dt_Social_Status = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")
                    End Using

                    ddl_Social_Status.SelectedIndex = -1
                    ddl_Social_Status.Items.Clear()
                    ddl_Social_Status.LoadingType = CustomComboBox.CaricamentoCombo.DatiDaCodice
                    ddl_Social_Status.SourceDataString = New String(0) {"name"}
                    ddl_Social_Status.SourceDataTable = Dt_Social_Status
                    ddl_Social_Status.Focus()
                Else
                    ddl_Social_Status.Text = ""
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same check, permission, prompt and reload flow as the designation handler, for
    ''' the RELIGION master.
    ''' </summary>
    Private Sub ddl_Religion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Religion.Leave
        Dim Dr_Select() As DataRow
        Try
            Dr_Select = Dt_Religion.Select("name='" & ddl_Religion.Text.Trim.Replace("'", "''") & "'")
            If Dr_Select.Length = 0 And ddl_Religion.Text.Trim <> "" Then

                Get_FormId("RELIGION")
                Dim frm_clsBal1 As UserAccess = New UserAccess(intFormID, intGlobalUserID, strDatabaseType)
                Call frm_clsBal1.Check_Master_Restriction(intFormID, intGlobalUserID)

                If blnMasterCreationDisable = True Then
                    MessageBox.Show("Sorry Religion Creation is Denied...", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ddl_Religion.Text = ""
                    ddl_Religion.Focus()
                    Exit Sub
                End If

                If MessageBox.Show("Do You Wish To Create New Religion Name ?", "Religion Name Not Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objfrm_board As frm_CommonMaster
                    objfrm_board = New frm_CommonMaster("NEW", "Religion Master (New)", "Name", "RELIGION", 0, Nothing, ddl_Religion.Text, strDatabaseType)
                    objfrm_board.ShowInTaskbar = False
                    objfrm_board.ShowDialog()

                    Dt_Religion = New DataTable
                    Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "RELIGION", strDatabaseType, 1)
                        Dt_Religion = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")
                    End Using

                    ddl_Religion.SelectedIndex = -1
                    ddl_Religion.Items.Clear()
                    ddl_Religion.LoadingType = CustomComboBox.CaricamentoCombo.DatiDaCodice
                    ddl_Religion.SourceDataString = New String(0) {"name"}
                    ddl_Religion.SourceDataTable = Dt_Religion
                    ddl_Religion.Focus()
                Else
                    ddl_Religion.Text = ""
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same check, permission, prompt and reload flow as the designation handler, for
    ''' the NATIONALITY master, using the ddl_Natinality combo.
    ''' </summary>
    Private Sub ddl_Natinality_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Natinality.Leave
        Dim Dr_Select() As DataRow
        Try
            Dr_Select = Dt_Nationality.Select("name='" & ddl_Natinality.Text.Trim.Replace("'", "''") & "'")
            If Dr_Select.Length = 0 And ddl_Natinality.Text.Trim <> "" Then

                Get_FormId("NATIONALITY")
                Dim frm_clsBal1 As UserAccess = New UserAccess(intFormID, intGlobalUserID, strDatabaseType)
                Call frm_clsBal1.Check_Master_Restriction(intFormID, intGlobalUserID)

                If blnMasterCreationDisable = True Then
                    MessageBox.Show("Sorry Nationality Creation is Denied...", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ddl_Natinality.Text = ""
                    ddl_Natinality.Focus()
                    Exit Sub
                End If

                If MessageBox.Show("Do You Wish To Create New Nationality Name ?", "Nationality Name Not Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim objfrm_board As frm_CommonMaster
                    objfrm_board = New frm_CommonMaster("NEW", "Nationality Master (New)", "Name", "NATIONALITY", 0, Nothing, ddl_Natinality.Text, strDatabaseType)
                    objfrm_board.ShowInTaskbar = False
                    objfrm_board.ShowDialog()

                    Dt_Nationality = New DataTable
                    Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "NATIONALITY", strDatabaseType, 1)
                        Dt_Nationality = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")
                    End Using

                    ddl_Natinality.SelectedIndex = -1
                    ddl_Natinality.Items.Clear()
                    ddl_Natinality.LoadingType = CustomComboBox.CaricamentoCombo.DatiDaCodice
                    ddl_Natinality.SourceDataString = New String(0) {"name"}
                    ddl_Natinality.SourceDataTable = Dt_Nationality
                    ddl_Natinality.Focus()
                Else
                    ddl_Natinality.Text = ""
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gathers every qualification name into Arr, which FillGrid_Qualification later hands to
    ''' CreateCombo as the dropdown list.
    ''' </summary>
    Private Sub FillCombo_Qualification()
        Try
            'Fill Grid Table Combofield
            Dt_FillQualification = New DataTable
            Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "QUALIFICATION", strDatabaseType, 1)
                Dt_FillQualification = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")
            End Using
            ' Names are appended without clearing Arr first, so Arr keeps anything it already held
            ' plus one entry per row here; an empty master adds nothing.
            For i = 0 To Dt_FillQualification.Rows.Count - 1
                Arr.Add(Dt_FillQualification.Rows(i).Item("name"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the qualification rows of the employee held in intMaxEmpId and sets up the editable
    ''' grid columns.
    ''' </summary>
    Private Sub FillGrid_Qualification()
        Try
            ' blnDataLoad is True while the grid is rebound and set back to False after a
            ' successful load.
            blnDataLoad = True

            Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "EMP_Q", strDatabaseType, 1)
                Dt_Qualification = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")

                ' The filter keeps only rows of the current employee; with intMaxEmpId 42 the
                ' filter reads "employee_id=42 ".
                Dt_Qualification.DefaultView.RowFilter = "employee_id=" & intMaxEmpId.ToString() & " "
                ' ToTable copies the filtered rows into a separate table, so grid edits and the
                ' rows added by AddRow_Qualification go into Dt_QualNew, not Dt_Qualification.
                Dt_QualNew = Dt_Qualification.DefaultView.ToTable

                ' Clearing DataSource first makes the grid rebind from scratch to the new table.
                dgv_Qualification.DataSource = Nothing
                dgv_Qualification.DataSource = Dt_QualNew

                ' Arr must already be filled by FillCombo_Qualification, or the dropdown has no
                ' entries.
                dgv_Qualification.CreateCombo("class_name", "Qualification", Arr, 80, True, True)
                dgv_Qualification.CreateTextBox("college_name", "Board/College", 200, True, True)
                dgv_Qualification.CreateTextBox("marks_obtained", "Marks %", 90, True, True)
                dgv_Qualification.CreateTextBox("grade_obtained", "Grade", 80, True, True)
                dgv_Qualification.CreateTextBox("passing_year", "Year", 80, True, True)

                ' The key columns employee_id and sno are created with zero width and the last
                ' argument False, unlike the visible entry columns.
                dgv_Qualification.CreateTextBox("employee_id", "employee_id", 0, True, False)
                dgv_Qualification.CreateTextBox("sno", "sno", 0, True, False)

                dgv_Qualification.Columns("college_name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

                ' With user-added rows off, new rows come only from AddRow_Qualification, which
                ' appends them to Dt_QualNew.
                dgv_Qualification.AllowUserToAddRows = False

                dgv_Qualification.SelectionMode = DataGridViewSelectionMode.CellSelect
                dgv_Qualification.MultiSelect = False
                dgv_Qualification.DefaultCellStyle.ForeColor = Color.Black
                ' Sorting is turned off so grid row order stays the same as Dt_QualNew, which
                ' AddRow_Qualification relies on when it treats the last row as the new one.
                For Each column As DataGridViewColumn In dgv_Qualification.Columns
                    column.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End Using
            blnDataLoad = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the residential address fields into the permanent ones only while the checkbox is
    ''' ticked; unticking leaves the copied values in place.
    ''' </summary>
    Private Sub Fill_Same_Address()
        Try
            If chk_SameAddress.Checked = True Then
                txt_PerAdd1.Text = txt_ResAdd1.Text
                txt_PerAdd2.Text = txt_ResAdd2.Text
                ddl_Country_Per.Text = ddl_Country_Res.Text
                ddl_State_Per.Text = ddl_State_Res.Text
                ddl_City_Per.Text = ddl_City_Res.Text
                txt_PerPincode.Text = txt_ResPincode.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like FillGrid_Qualification for the EMP_E master, with plain text columns only and
    ''' without setting blnDataLoad.
    ''' </summary>
    Private Sub FillGrid_Experience()
        Try
            Using BCLCommonMaster As BCLWeldaRo.BCLCommonMaster = New BCLWeldaRo.BCLCommonMaster(G_ConString, "EMP_E", strDatabaseType, 1)
                Dt_Experience = BCLCommonMaster.GetMaster(0, strDatabaseType).Tables.Item("Master_info")

                ' Same per-employee filter as the qualification grid, keyed on intMaxEmpId.
                Dt_Experience.DefaultView.RowFilter = "employee_id=" & intMaxEmpId.ToString() & " "
                ' Dt_ExpNew is rebuilt from a fresh read each time, replacing any rows it held
                ' before.
                Dt_ExpNew = Dt_Experience.DefaultView.ToTable

                dgv_Experience.DataSource = Nothing
                dgv_Experience.DataSource = Dt_ExpNew


                dgv_Experience.CreateTextBox("previous_company", "Previous Company", 120, True, True)
                dgv_Experience.CreateTextBox("designation", "Designation", 120, True, True)
                dgv_Experience.CreateTextBox("total_exp", "Worked Year", 110, True, True)
                dgv_Experience.CreateTextBox("annual_salary", "Annual Salary", 120, True, True)
                dgv_Experience.CreateTextBox("reason_resign", "Reason to Resign", 150, True, True)

                dgv_Experience.CreateTextBox("employee_id", "employee_id", 0, True, False)
                dgv_Experience.CreateTextBox("sno", "sno", 0, True, False)

                dgv_Experience.Columns("previous_company").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

                dgv_Experience.AllowUserToAddRows = False

                dgv_Experience.SelectionMode = DataGridViewSelectionMode.CellSelect
                dgv_Experience.MultiSelect = False
                dgv_Experience.DefaultCellStyle.ForeColor = Color.Black
                For Each column As DataGridViewColumn In dgv_Experience.Columns
                    column.SortMode = DataGridViewColumnSortMode.NotSortable
                Next

            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts entry of one new qualification row and switches the buttons so only saving is
    ''' possible until the row is stored.
    ''' </summary>
    Private Sub btn_NewQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_NewQ.Click
        Try
            blnNew = False  'To Avoid Updation In First Page

            ' These flags mark the qualification grid as in add mode rather than edit mode.
            blnNewQualification = True
            blnEditQualification = False

            ' The row is added before the buttons change, so if AddRow_Qualification exits early
            ' the buttons are still switched.
            AddRow_Qualification()
            btn_NewQ.Enabled = False
            btn_ModifyQ.Enabled = False
            btn_RemoveQ.Enabled = False
            btn_SaveQ.Enabled = True

            ' The experience grid is reloaded from the database, which drops any unsaved
            ' experience rows and resets its buttons to the browse state.
            FillGrid_Experience()
            btn_NewE.Enabled = True
            btn_ModifyE.Enabled = True
            btn_RemoveE.Enabled = True
            btn_SaveE.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends one blank qualification row, unlocks the grid columns, and locks and greys every row
    ''' above the new one.
    ''' </summary>
    Private Sub AddRow_Qualification()
        Try
            ' intRowCount keeps the row count from before the new row is added.
            intRowCount = dgv_Qualification.RowCount
            Dim Dr As DataRow
            ' All columns are made writable so the new row's cells can be edited; the per-row
            ' ReadOnly below then locks the older rows.
            For intC As Integer = 0 To dgv_Qualification.Columns.Count - 1
                dgv_Qualification.Columns(intC).ReadOnly = False
            Next
            i = dgv_Qualification.Rows.Count - 1
            ' If the last row still has no qualification, no new row is added, which stops blank
            ' rows from stacking up. A fresh row holds DBNull, whose ToString is empty, so it
            ' counts as blank.
            If dgv_Qualification.Rows.Count > 0 Then
                If dgv_Qualification.Item("class_name", i).Value.ToString() = "" Then
                    Exit Sub
                End If
            End If

            '''-----------This Object Dr Will Add The New Rows To DataGrid-------
            Dr = Dt_QualNew.NewRow()
            ' AcceptChanges marks the new row Unchanged rather than Added, so RowState cannot be
            ' used to tell it apart from loaded rows.
            Dt_QualNew.Rows.Add(Dr)
            Dt_QualNew.AcceptChanges()
            dgv_Qualification.Refresh()

            ' Rows 0 to Count-2 are locked; with three rows, rows 0 and 1 become read-only and
            ' grey while row 2, the new one, stays editable.
            For i = 0 To dgv_Qualification.Rows.Count - 2
                dgv_Qualification.Rows(i).ReadOnly = True
                dgv_Qualification.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
