''' <summary>
''' Drives a screen as a user does: shows it, clicks its buttons and answers its message boxes
''' (a timer closes each box with the given answer and keeps its text in Messages).
''' </summary>
Public Module Screens
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Private WithEvents tmrAnswer As New Timer With {.Interval = 50}

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If frm.GetType.Name = "MessageBoxForm" And frm.Visible Then
                Messages.Add(CStr(frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)))
                frm.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>Shows the form (a user control in a form of its own) and returns it.</summary>
    Public Function Open(ByVal ctl As Control) As Form
        Dim frm As Form = TryCast(ctl, Form)
        If frm Is Nothing Then
            frm = New Form With {.Width = 1100, .Height = 700}
            frm.Controls.Add(ctl)
        End If
        frm.ShowInTaskbar = False
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>The control named strName on frm.</summary>
    Public Function Find(Of T As Control)(ByVal frm As Control, ByVal strName As String) As T
        Return CType(frm.Controls.Find(strName, True)(0), T)
    End Function

    ''' <summary>Clicks button strName, answering every message box it shows with answer.</summary>
    Public Sub Click(ByVal frm As Control, ByVal strName As String, Optional ByVal answer As DialogResult = DialogResult.Yes)
        Screens.Answer = answer
        Messages.Clear()
        tmrAnswer.Start()
        Try
            Find(Of Button)(frm, strName).PerformClick()
            Application.DoEvents()
        Finally
            tmrAnswer.Stop()
        End Try
    End Sub

    ''' <summary>The table a grid shows.</summary>
    Public Function GridTable(ByVal frm As Control, ByVal strName As String) As DataTable
        Return CType(Find(Of DataGridView)(frm, strName).DataSource, DataTable)
    End Function

    ''' <summary>Makes the row of grid strName whose column strColumn holds value the current row.</summary>
    Public Sub SelectRow(ByVal frm As Control, ByVal strName As String, ByVal strColumn As String, ByVal value As Object)
        Dim grid As DataGridView = Find(Of DataGridView)(frm, strName)
        For Each row As DataGridViewRow In grid.Rows
            If Equals(CType(row.DataBoundItem, DataRowView)(strColumn).ToString, value.ToString) Then
                grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                Exit Sub
            End If
        Next
        Throw New ArgumentException("no row with " & strColumn & " = " & value.ToString)
    End Sub
End Module
