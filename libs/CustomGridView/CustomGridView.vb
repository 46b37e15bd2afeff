Imports System.ComponentModel

Namespace CustomGridView

    ''' <summary>
    ''' The data grid of the suite's forms. Columns are made by the Create* builders after the
    ''' DataSource is set: each builder binds a column to the data column of the same name.
    ''' </summary>
    Public Class CustomGridView
        Inherits DataGridView

        Private _CellBackgroundColor As Color = SystemColors.Highlight
        Private _CellForeColor As Color = SystemColors.HighlightText
        Private _CellEditColorBegin As Color = Color.Empty
        Private _CellEditColorAfter As Color = Color.Empty
        Private _GridDateFormat As String

        Public Sub New()
            MyBase.New()
            ' Every data column shows, as in a DataGridView; the builders replace the columns
            ' they name, and a form that wants only those sets AutoGenerateColumns to False.
            Me.AutoGenerateColumns = True
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>Back colour of the selected cells.</summary>
        Public Property CellBackgroundColor() As Color
            Get
                Return _CellBackgroundColor
            End Get
            Set(ByVal value As Color)
                _CellBackgroundColor = value
                Me.DefaultCellStyle.SelectionBackColor = value
            End Set
        End Property

        ''' <summary>Text colour of the selected cells.</summary>
        Public Property CellForeColor() As Color
            Get
                Return _CellForeColor
            End Get
            Set(ByVal value As Color)
                _CellForeColor = value
                Me.DefaultCellStyle.SelectionForeColor = value
            End Set
        End Property

        ''' <summary>Back colour of a cell while it is being edited.</summary>
        Public Property CellEditColorBegin() As Color
            Get
                Return _CellEditColorBegin
            End Get
            Set(ByVal value As Color)
                _CellEditColorBegin = value
            End Set
        End Property

        ''' <summary>Back colour a cell keeps after it has been edited.</summary>
        Public Property CellEditColorAfter() As Color
            Get
                Return _CellEditColorAfter
            End Get
            Set(ByVal value As Color)
                _CellEditColorAfter = value
            End Set
        End Property

        ''' <summary>Format of the date values the grid shows (e.g. "dd/MM/yyyy"); Nothing keeps the default.</summary>
        Public Property GridDateFormat() As String
            Get
                Return _GridDateFormat
            End Get
            Set(ByVal value As String)
                _GridDateFormat = value
                Me.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnAutoGenerateColumnsChanged(ByVal e As EventArgs)
            MyBase.OnAutoGenerateColumnsChanged(e)
            ' A form that turns AutoGenerateColumns on after binding gets every data column (the
            ' runtime under Mono does not rebuild the columns by itself).
            If Me.AutoGenerateColumns AndAlso Me.DataSource IsNot Nothing AndAlso Me.Columns.Count = 0 Then
                Dim source As Object = Me.DataSource
                Me.DataSource = Nothing
                Me.DataSource = source
            End If
        End Sub

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            If Not _CellEditColorBegin.IsEmpty AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = _CellEditColorBegin
            End If
            MyBase.OnCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            If Not _CellEditColorAfter.IsEmpty AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = _CellEditColorAfter
            End If
            MyBase.OnCellEndEdit(e)
        End Sub

        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            ' Dates of a column without a format of its own are shown in GridDateFormat.
            If Not String.IsNullOrEmpty(_GridDateFormat) AndAlso TypeOf e.Value Is DateTime _
                AndAlso String.IsNullOrEmpty(e.CellStyle.Format) Then
                e.Value = CDate(e.Value).ToString(_GridDateFormat)
                e.FormattingApplied = True
            End If
            MyBase.OnCellFormatting(e)
        End Sub

        ''' <summary>Adds a text column bound to the data column strName.</summary>
        Public Sub CreateTextBox(ByVal strName As String, ByVal strHeader As String, ByVal intWidth As Integer,
                                 Optional ByVal blnReadOnly As Boolean = True, Optional ByVal blnVisible As Boolean = True)
            AddColumn(New DataGridViewTextBoxColumn(), strName, strHeader, intWidth, blnReadOnly, blnVisible)
        End Sub

        ''' <summary>Adds a check box column bound to the data column strName, which holds 1 (ticked) or 0.</summary>
        Public Sub CreateCheckBox(ByVal strName As String, ByVal strHeader As String, ByVal intWidth As Integer,
                                  ByVal blnReadOnly As Boolean, ByVal blnVisible As Boolean,
                                  ByVal blnThreeState As Boolean, ByVal blnSortable As Boolean)
            Dim col As New DataGridViewCheckBoxColumn(blnThreeState)
            col.CellTemplate = New CheckBoxCell()
            col.TrueValue = 1
            col.FalseValue = 0
            If blnSortable Then col.SortMode = DataGridViewColumnSortMode.Automatic
            AddColumn(col, strName, strHeader, intWidth, blnReadOnly, blnVisible)
        End Sub

        ''' <summary>Adds a drop-down column bound to the data column strName, offering the values in arrItems.</summary>
        Public Sub CreateCombo(ByVal strName As String, ByVal strHeader As String, ByVal arrItems As IList, ByVal intWidth As Integer,
                               Optional ByVal blnReadOnly As Boolean = True, Optional ByVal blnVisible As Boolean = True)
            Dim col As New DataGridViewComboBoxColumn()
            For Each item As Object In arrItems
                If Not col.Items.Contains(item) Then col.Items.Add(item)
            Next
            col.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton
            AddColumn(col, strName, strHeader, intWidth, blnReadOnly, blnVisible)
        End Sub

        ''' <summary>Adds a date column bound to the data column strName, shown in strFormat.</summary>
        Public Sub CreateDatePicker(ByVal strName As String, ByVal strHeader As String, ByVal intWidth As Integer,
                                    ByVal blnReadOnly As Boolean, ByVal blnVisible As Boolean, ByVal strFormat As String)
            Dim col As New DataGridViewTextBoxColumn()
            col.ValueType = GetType(DateTime)
            col.DefaultCellStyle.Format = strFormat
            AddColumn(col, strName, strHeader, intWidth, blnReadOnly, blnVisible)
        End Sub

        ''' <summary>
        ''' A builder replaces the column of the same name (the generated data column, or its own
        ''' column when the form rebuilds on every refresh) and puts it after the columns built
        ''' before it, so a form that builds every column shows them in the order it builds them.
        ''' </summary>
        Private Sub AddColumn(ByVal col As DataGridViewColumn, ByVal strName As String, ByVal strHeader As String,
                              ByVal intWidth As Integer, ByVal blnReadOnly As Boolean, ByVal blnVisible As Boolean)
            If Me.Columns.Contains(strName) Then Me.Columns.Remove(strName)
            col.Name = strName
            col.DataPropertyName = strName
            col.HeaderText = strHeader
            ' Key columns are built with width 0 (and hidden); a column cannot be narrower than its minimum.
            If intWidth >= col.MinimumWidth Then col.Width = intWidth
            col.ReadOnly = blnReadOnly
            col.Visible = blnVisible
            Me.Columns.Add(col)
        End Sub

    End Class

    ''' <summary>
    ''' Check box cell that is ticked when its value is the column's TrueValue (1) or True, and
    ''' that toggles the value itself, so the data keeps 1/0 on every runtime.
    ''' </summary>
    Public Class CheckBoxCell
        Inherits DataGridViewCheckBoxCell

        Private Function IsTicked(ByVal value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            If IsNumeric(value) Then Return CDbl(value) <> 0
            Return Object.Equals(value, Me.TrueValue)
        End Function

        Private Sub Toggle()
            If Me.ReadOnly Then Return
            If TypeOf Me.Value Is Boolean Then
                Me.Value = Not CBool(Me.Value)
            Else
                Me.Value = If(IsTicked(Me.Value), Me.FalseValue, Me.TrueValue)
            End If
        End Sub

        Protected Overrides Sub OnContentClick(ByVal e As DataGridViewCellEventArgs)
            Toggle()
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs, ByVal rowIndex As Integer)
            If e.KeyData = Keys.Space Then Toggle() Else MyBase.OnKeyUp(e, rowIndex)
        End Sub

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle,
                                      ByVal rowIndex As Integer, ByVal elementState As DataGridViewElementStates, ByVal value As Object,
                                      ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle,
                                      ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle,
                         advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
            If (paintParts And DataGridViewPaintParts.ContentForeground) = 0 Then Return
            Dim state As VisualStyles.CheckBoxState = If(IsTicked(value), VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal)
            Dim glyph As Size = CheckBoxRenderer.GetGlyphSize(graphics, state)
            CheckBoxRenderer.DrawCheckBox(graphics, New Point(cellBounds.X + (cellBounds.Width - glyph.Width) \ 2,
                                                              cellBounds.Y + (cellBounds.Height - glyph.Height) \ 2), state)
        End Sub
    End Class

End Namespace
