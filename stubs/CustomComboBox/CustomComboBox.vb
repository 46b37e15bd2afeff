' Stand-in for the third-party multi-column combo box (an "MTGC" combo box) that the forms use
' as CustomComboBox, CustomCombobox.CustomComboBox and CustomControls.CustomComboBox, with its
' item class MTGCComboBoxItem. Written from the forms' calls: items come from SourceDataTable
' (the columns named in SourceDataString) or from Items.AddRange; the drop-down shows ColumnNum
' columns of each item, ColumnWidth wide; SelectedItem gives the chosen item's Col1..Col4.

Imports System.ComponentModel

Namespace CustomControls

    Public Class CustomComboBox
        Inherits ComboBox

        ''' <summary>How the items are loaded (kept for the forms; SourceDataTable always loads).</summary>
        Public Enum CaricamentoCombo
            Manuale = 0
            Manual = 0
            ByUserItem = 0
            ArrayOfString = 0
            DataLoadedFromArray = 0
            ComboCarProgrammazione = 0
            ComboPreLoader = 0
            DatiDaCodice = 0
            DataTable = 1
            Da_DataTable = 1
            DatiDaDB = 1
            DaDB = 1
            DataLoadedFromSQL = 1
            DynamicLoading = 1
            IncrementaleAlParziale = 2
        End Enum

        Public Enum TipiBordi
            Normale = 0
            Standard = 0
            Fisso = 1
            Fisso3D = 1
            Fixed3D = 1
            Fixed = 1
            FixedSingle = 1
            Flat = 2
            NoBordo = 3
            NessunBordo = 3
        End Enum

        Public Enum CustomDropDownStyle
            DropDownList = 0
            Simple = 1
            DropDown = 2
            Standard = 2
            CONTAIN = 2
            ROTTADinamic = 2
            AllSystemStyle = 2
        End Enum

        ''' <summary>The control bound to the combo box (kept for the forms).</summary>
        <Serializable()>
        Public Class ControlloAssociato
        End Class

        ''' <summary>The name the forms also give this class (CustomCombobox.CustomComboBox).</summary>
        Public Class CustomComboBox
            Inherits CustomControls.CustomComboBox
        End Class

        Private _SourceDataString As String() = New String() {}
        Private _SourceDataTable As DataTable
        Private _ColumnWidth As String = ""
        Private _DropDownStyle As CustomDropDownStyle = CustomDropDownStyle.DropDown

        Public Sub New()
            MyBase.New()
            Me.DrawMode = DrawMode.OwnerDrawFixed
            Me.DisplayMember = "Text"
        End Sub

        Public Property LoadingType() As CaricamentoCombo
        Public Property BindedControl() As ControlloAssociato
        Public Property BorderStyle() As TipiBordi
        Public Property CharacterCasing() As CharacterCasing
        Public Property ColumnNum() As Integer = 1
        Public Property ArrowBoxColor() As Color
        Public Property ArrowColor() As Color
        Public Property DisabledArrowBoxColor() As Color
        Public Property DisabledArrowColor() As Color
        Public Property DisabledBackColor() As Color
        Public Property DisabledBorderColor() As Color
        Public Property DisabledForeColor() As Color
        Public Property DropDownArrowBackColor() As Color
        Public Property DropDownBackColor() As Color = SystemColors.Window
        Public Property DropDownForeColor() As Color = SystemColors.WindowText
        Public Property GridLineColor() As Color = Color.LightGray
        Public Property GridLineHorizontal() As Boolean
        Public Property GridLineVertical() As Boolean
        Public Property HighlightBorderColor() As Color
        Public Property HighlightBorderOnMouseEvents() As Boolean
        Public Property ManagingFastMouseMoving() As Boolean
        Public Property ManagingFastMouseMovingInterval() As Integer
        Public Property NormalBorderColor() As Color

        Public Shadows Property DropDownStyle() As CustomDropDownStyle
            Get
                Return _DropDownStyle
            End Get
            Set(ByVal value As CustomDropDownStyle)
                _DropDownStyle = value
                Select Case value
                    Case CustomDropDownStyle.DropDownList
                        MyBase.DropDownStyle = ComboBoxStyle.DropDownList
                    Case CustomDropDownStyle.Simple
                        MyBase.DropDownStyle = ComboBoxStyle.Simple
                    Case Else
                        MyBase.DropDownStyle = ComboBoxStyle.DropDown
                End Select
            End Set
        End Property

        ''' <summary>Widths of the shown columns, separated by ";" (0 hides a column).</summary>
        Public Property ColumnWidth() As String
            Get
                Return _ColumnWidth
            End Get
            Set(ByVal value As String)
                _ColumnWidth = If(value, "")
            End Set
        End Property

        ''' <summary>Names of the SourceDataTable columns that fill Col1, Col2, ... of each item.</summary>
        Public Property SourceDataString() As String()
            Get
                Return _SourceDataString
            End Get
            Set(ByVal value As String())
                _SourceDataString = If(value, New String() {})
            End Set
        End Property

        ''' <summary>Setting the table replaces the items with one item per row.</summary>
        Public Property SourceDataTable() As DataTable
            Get
                Return _SourceDataTable
            End Get
            Set(ByVal value As DataTable)
                _SourceDataTable = value
                Me.Items.Clear()
                If value Is Nothing Then Return
                Me.BeginUpdate()
                For Each row As DataRow In value.Rows
                    Dim cols(3) As String
                    For i As Integer = 0 To 3
                        If i < _SourceDataString.Length Then cols(i) = row(_SourceDataString(i)).ToString() Else cols(i) = ""
                    Next
                    Me.Items.Add(New MTGCComboBoxItem(cols(0), cols(1), cols(2), cols(3)))
                Next
                Me.EndUpdate()
                FitDropDown()
            End Set
        End Property

        Private Function ColumnWidths() As Integer()
            Dim parts As String() = _ColumnWidth.Split(";"c)
            Dim n As Integer = Math.Max(1, Math.Min(ColumnNum, 4))
            Dim widths(n - 1) As Integer
            For i As Integer = 0 To n - 1
                If i >= parts.Length OrElse Not Integer.TryParse(parts(i).Trim(), widths(i)) Then
                    widths(i) = If(n = 1, Me.DropDownWidth, 100)
                End If
            Next
            Return widths
        End Function

        ''' <summary>Makes the list as wide as its shown columns.</summary>
        Private Sub FitDropDown()
            Dim total As Integer = 0
            For Each w As Integer In ColumnWidths()
                total += w
            Next
            If total > Me.DropDownWidth Then Me.DropDownWidth = total
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            FitDropDown()
            MyBase.OnDropDown(e)
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            If e.Index < 0 OrElse e.Index >= Me.Items.Count Then
                e.DrawBackground()
                Return
            End If
            Dim item As Object = Me.Items(e.Index)
            Dim selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            Dim inEdit As Boolean = (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit
            Dim back As Color = If(selected, SystemColors.Highlight, If(inEdit, Me.BackColor, DropDownBackColor))
            Dim fore As Color = If(selected, SystemColors.HighlightText, If(inEdit, Me.ForeColor, DropDownForeColor))
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, e.Bounds)
            End Using
            Dim mtgc As MTGCComboBoxItem = TryCast(item, MTGCComboBoxItem)
            If mtgc Is Nothing OrElse inEdit Then
                ' The edit part shows the first column only.
                TextRenderer.DrawText(e.Graphics, Me.GetItemText(item), e.Font, e.Bounds, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            Else
                Dim x As Integer = e.Bounds.Left
                Dim widths As Integer() = ColumnWidths()
                For i As Integer = 0 To widths.Length - 1
                    If widths(i) <= 0 Then Continue For
                    Dim cell As New Rectangle(x, e.Bounds.Top, widths(i), e.Bounds.Height)
                    TextRenderer.DrawText(e.Graphics, mtgc.Col(i + 1), e.Font, cell, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                    x += widths(i)
                    If GridLineVertical Then
                        Using p As New Pen(GridLineColor)
                            e.Graphics.DrawLine(p, x - 1, e.Bounds.Top, x - 1, e.Bounds.Bottom)
                        End Using
                    End If
                Next
                If GridLineHorizontal Then
                    Using p As New Pen(GridLineColor)
                        e.Graphics.DrawLine(p, e.Bounds.Left, e.Bounds.Bottom - 1, e.Bounds.Right, e.Bounds.Bottom - 1)
                    End Using
                End If
            End If
            MyBase.OnDrawItem(e)
        End Sub

    End Class

End Namespace

''' <summary>The combo box as the forms name it.</summary>
Public Class CustomComboBox
    Inherits CustomControls.CustomComboBox.CustomComboBox
End Class

''' <summary>One item of the multi-column combo box: up to four column values; Text is the first.</summary>
Public Class MTGCComboBoxItem
    Private ReadOnly _cols As String()

    Public Sub New(ByVal col1 As String, ByVal col2 As String, ByVal col3 As String, ByVal col4 As String)
        _cols = New String() {col1, col2, col3, col4}
    End Sub

    Public ReadOnly Property Col(ByVal index As Integer) As String
        Get
            Return _cols(index - 1)
        End Get
    End Property

    Public ReadOnly Property Col1() As String
        Get
            Return _cols(0)
        End Get
    End Property

    Public ReadOnly Property Col2() As String
        Get
            Return _cols(1)
        End Get
    End Property

    Public ReadOnly Property Col3() As String
        Get
            Return _cols(2)
        End Get
    End Property

    Public ReadOnly Property Col4() As String
        Get
            Return _cols(3)
        End Get
    End Property

    Public ReadOnly Property Text() As String
        Get
            Return _cols(0)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return _cols(0)
    End Function
End Class
