Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' General helpers used by every screen: messages, dates, table and grid helpers.
''' </summary>
Public Module ModGeneral

#Region "Messages"
    ''' <summary>The catch handler of the whole program: shows the message of ex.</summary>
    Public Sub ShowErrorMessage(ByVal ex As Exception)
        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>Title of a message box.</summary>
    Public Function GetCaption(ByVal enmCaption As Caption) As String
        Select Case enmCaption
            Case Caption.Save
                Return "Save"
            Case Caption.Update
                Return "Update"
            Case Caption.Delete
                Return "Delete"
            Case Else
                Return "Require"
        End Select
    End Function

    ''' <summary>Question asked before the action, e.g. "Do you want to save the record?".</summary>
    Public Function ConfirmationMessage(ByVal enmMessage As MessageBoxMessage) As String
        Return "Do you want to " & enmMessage.ToString.ToLower & " the record?"
    End Function

    ''' <summary>Message shown after the action, e.g. "Record saved successfully.".</summary>
    Public Function ResultMessage(ByVal enmMessage As MessageBoxMessage) As String
        Select Case enmMessage
            Case MessageBoxMessage.Save
                Return "Record saved successfully."
            Case MessageBoxMessage.Update
                Return "Record updated successfully."
            Case Else
                Return "Record deleted successfully."
        End Select
    End Function
#End Region

#Region "Dates"
    ''' <summary>The current date and time in ISO form (yyyy-MM-dd HH:mm:ss).</summary>
    Public Function GetISODateTime() As String
        Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Reads strDate written in strFormat, whatever the culture of the machine.</summary>
    Public Function stringToDate(ByVal strDate As String, ByVal strFormat As String) As Date
        Return Date.ParseExact(strDate, strFormat, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The other end of the period that starts (strDirection "F") or ends (any other direction) on
    ''' dtDate; strInterval is "D", "W", "M" or "Y". Custom_Date(1 Mar, "M", "F") is 31 Mar.
    ''' </summary>
    Public Function Custom_Date(ByVal dtDate As Date, ByVal strInterval As String, ByVal strDirection As String) As Date
        Dim intStep As Integer = If(strDirection.ToUpper = "F", 1, -1)
        Dim dtOther As Date
        Select Case strInterval.ToUpper
            Case "D"
                dtOther = dtDate.AddDays(intStep)
            Case "W"
                dtOther = dtDate.AddDays(7 * intStep)
            Case "Y"
                dtOther = dtDate.AddYears(intStep)
            Case Else
                dtOther = dtDate.AddMonths(intStep)
        End Select
        Return dtOther.AddDays(-intStep)
    End Function
#End Region

#Region "Tables"
    ''' <summary>Puts the rows of dt in the order of strColumn.</summary>
    Public Sub SortTable(ByVal dt As DataTable, ByVal strColumn As String)
        dt.DefaultView.Sort = strColumn
        Dim dtSorted As DataTable = dt.DefaultView.ToTable()
        dt.DefaultView.Sort = ""
        dt.Rows.Clear()
        For Each dr As DataRow In dtSorted.Rows
            dt.ImportRow(dr)
        Next
        dt.AcceptChanges()
    End Sub

    ''' <summary>A table name no other session uses (RANDOM_ followed by time and random digits).</summary>
    Public Function Create_RandomTableName() As String
        Static rnd As New Random()
        Return "RANDOM_" & Date.Now.ToString("yyMMddHHmmss") & rnd.Next(1000, 9999).ToString
    End Function
#End Region

#Region "Input controls"
    ''' <summary>
    ''' False when txt is blank: the error provider marks it, the message is shown and txt gets the
    ''' focus. True when it holds text.
    ''' </summary>
    Public Function IsInvalidField(ByVal txt As TextBox, ByVal ep As ErrorProvider, ByVal strMessage As String, ByVal strCaption As String) As Boolean
        If txt.Text.Trim = "" Then
            ep.SetError(txt, strMessage)
            MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt.Focus()
            Return False
        End If
        ep.SetError(txt, "")
        Return True
    End Function

    ''' <summary>False, with strMessage shown, when txt does not hold one e-mail address.</summary>
    Public Function ValidateEmail(ByVal txt As TextBox, ByVal strMessage As String) As Boolean
        Dim strPattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        If Regex.IsMatch(txt.Text.Trim, strPattern) Then Return True
        MessageBox.Show(strMessage, "Require!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        txt.Focus()
        Return False
    End Function

    ''' <summary>Disables the text, list and date fields of frm, so the record is only shown.</summary>
    Public Sub Enable_False(ByVal frm As Control)
        SetInputEnabled(frm, False)
    End Sub

    ''' <summary>Enables the text, list and date fields of frm again for editing.</summary>
    Public Sub Enable_true(ByVal frm As Control)
        SetInputEnabled(frm, True)
    End Sub

    Private Sub SetInputEnabled(ByVal parent As Control, ByVal blnEnabled As Boolean)
        For Each ctl As Control In parent.Controls
            If TypeOf ctl Is TextBoxBase Or TypeOf ctl Is ComboBox Or TypeOf ctl Is DateTimePicker Or TypeOf ctl Is NumericUpDown Then
                ctl.Enabled = blnEnabled
            ElseIf Not TypeOf ctl Is DataGridView Then
                SetInputEnabled(ctl, blnEnabled)
            End If
        Next
    End Sub

    ''' <summary>Empties the text and list fields and clears the check boxes of frm.</summary>
    Public Sub Clear_Control(ByVal frm As Control)
        For Each ctl As Control In frm.Controls
            If TypeOf ctl Is TextBoxBase Then
                ctl.Text = ""
            ElseIf TypeOf ctl Is ComboBox Then
                CType(ctl, ComboBox).SelectedIndex = -1
                ctl.Text = ""
            ElseIf TypeOf ctl Is CheckBox Then
                CType(ctl, CheckBox).Checked = False
            ElseIf Not TypeOf ctl Is DataGridView Then
                Clear_Control(ctl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enables (1) or disables (0) the New, Modify, Delete, Save and Exit buttons of a master form.
    ''' </summary>
    Public Sub EnbButton_GridMst(ByVal frm As Control, ByVal intNew As Integer, ByVal intModify As Integer, ByVal intDelete As Integer, ByVal intSave As Integer, ByVal intExit As Integer)
        Dim strButtons() As String = {"btn_New", "btn_Modify", "btn_Delete", "btn_Save", "btn_Exit"}
        Dim intValues() As Integer = {intNew, intModify, intDelete, intSave, intExit}
        For i As Integer = 0 To strButtons.Length - 1
            For Each ctl As Control In frm.Controls.Find(strButtons(i), True)
                ctl.Enabled = (intValues(i) = 1)
            Next
        Next
    End Sub
#End Region

#Region "Grid search"
    ''' <summary>
    ''' Shows in grid only the rows of dtMaster whose strFieldNm column starts with the text of
    ''' txtSearch; an empty text shows every row. dtSearch is the copy of the list the caller keeps.
    ''' </summary>
    Public Sub Search_Master_TextChanged(ByVal dtMaster As DataTable, ByVal grid As DataGridView, ByVal strFieldNm As String, ByVal txtSearch As TextBox, ByVal dtSearch As DataTable)
        If dtMaster Is Nothing OrElse String.IsNullOrEmpty(strFieldNm) OrElse Not dtMaster.Columns.Contains(strFieldNm) Then Exit Sub
        Dim strText As String = txtSearch.Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        If strText = "" Then
            dtMaster.DefaultView.RowFilter = ""
        Else
            dtMaster.DefaultView.RowFilter = "Convert([" & strFieldNm & "], 'System.String') LIKE '" & strText & "*'"
        End If
        If grid.DataSource Is Nothing Then grid.DataSource = dtMaster
    End Sub

    ''' <summary>A key typed in a grid goes on to its search box (Backspace takes the last letter off).</summary>
    Public Sub Data_Grid_KeyPress(ByVal txtSearch As TextBox, ByVal chKey As Char)
        If chKey = ChrW(Keys.Back) Then
            If txtSearch.Text.Length > 0 Then txtSearch.Text = txtSearch.Text.Substring(0, txtSearch.Text.Length - 1)
        ElseIf Not Char.IsControl(chKey) Then
            txtSearch.Text &= chKey
        End If
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.Text.Length
    End Sub

    ''' <summary>
    ''' The arrow keys pressed in a search box move the current cell of grid: Up and Down to the
    ''' row before or after, Left and Right to the column before or after.
    ''' </summary>
    Public Sub GridCol_TextSerch(ByVal sender As Object, ByVal grid As DataGridView, ByVal e As KeyEventArgs)
        If grid.RowCount = 0 OrElse grid.CurrentCell Is Nothing Then Exit Sub
        Dim intRow As Integer = grid.CurrentCell.RowIndex
        Dim intCol As Integer = grid.CurrentCell.ColumnIndex
        Select Case e.KeyCode
            Case Keys.Up
                intRow -= 1
            Case Keys.Down
                intRow += 1
            Case Keys.Left
                Do
                    intCol -= 1
                Loop While intCol >= 0 AndAlso Not grid.Columns(intCol).Visible
            Case Keys.Right
                Do
                    intCol += 1
                Loop While intCol < grid.ColumnCount AndAlso Not grid.Columns(intCol).Visible
        End Select
        If intRow >= 0 And intRow < grid.RowCount And intCol >= 0 And intCol < grid.ColumnCount Then
            grid.CurrentCell = grid(intCol, intRow)
        End If
        e.Handled = True
    End Sub
#End Region

    ''' <summary>True when a network connection is up.</summary>
    Public Function IsConnectedToInternet() As Boolean
        Return My.Computer.Network.IsAvailable
    End Function

End Module
