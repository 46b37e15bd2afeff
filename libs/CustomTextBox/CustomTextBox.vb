Imports System.ComponentModel
Imports System.Text.RegularExpressions

''' <summary>
''' The text box of the suite's forms: InputType limits the keys it takes, Precision the digits
''' after the decimal point of a number, AutoFormat the case the text is put in when the box is
''' left. The forms' designers name the settings with several spellings, so each setting lists
''' every name they use.
''' </summary>
Public Class CustomTextBox
    Inherits TextBox

    ''' <summary>Digits allowed after the decimal point of a numeric input (-1: no limit).</summary>
    Public Enum KTB_PRECISION_SETTINGS
        KTB_PRECISION_NONE = -1
        NoPrecision = -1
        KTB_NOFORMAT = -1
        KTB_PRECISION_DEFAULT = -1
        [Default] = -1
        KTB_PRECISION_NUMERIC = -1
        PRECISION0 = 0
        WHOLENUMBER = 0
        KTB_PRECISION_SETTING_DECIMAL0 = 0
        KTB_PRECISION_ZERO = 0
        KTB_PRECISION_0 = 0
        setting0 = 0
        Zero = 0
        KTB_PRECISION_INTEGERONLY = 0
        KTB_PRECISION_2_DIGITS = 2
    End Enum

    ''' <summary>The characters a user may type.</summary>
    Public Enum KTB_INPUTTYPES_SETTINGS
        ''' <summary>Any character.</summary>
        FREEINPUT = 0
        KTB_INPUTTYPE_SETTING_ANYTHING = 0
        KTB_INPUTTYPE_ALL = 0
        AllCaratteriAccettati = 0
        Text = 0
        KTB_INPUTTYPE_STRING = 0
        KTB_TYPE_ALPHANUMERIC_STRING = 0
        KTB_CHARACTER_ONLY = 0
        ''' <summary>Letters, digits and spaces.</summary>
        KTB_INPUTTYPE_ALPHA_NUMERIC = 1
        KTB_INPUTTYPE_ALPHANUMERIC = 1
        AlphaNumericWithSpace_ExtendedASCII_NoIMECharacters = 1
        KTB_ALPHABET_DIGIT_ONLY = 1
        ''' <summary>A number: digits and, when Precision allows decimals, one decimal point.</summary>
        KTB_NUMERIC_ONLY = 2
        KTB_INPUTTYPE_NUMERIC = 2
        KTB_INPUTTYPE_SETTING_NUMERIC = 2
        KTB_INPUTTYPE_NUMERIC_WITH_DECIMAL = 2
        ''' <summary>Digits only.</summary>
        KTB_INTEGER_ONLY = 3
        ''' <summary>The characters of an e-mail address.</summary>
        KTB_EMAIL = 4
        ''' <summary>The characters listed in CustomInputTypeString (any character when it is empty).</summary>
        KTB_INPUT_CUSTOM = 5
        UserDefined = 5
        USER_DEFINED = 5
    End Enum

    ''' <summary>How the text is changed when the box is left.</summary>
    Public Enum KTB_AUTOFORMAT_SETTINGS
        KTB_AUTOFORMAT_NONE = 0
        KTB_NO_AUTOFORMAT = 0
        NONE = 0
        KTB_AUTOFORMAT_SETTING_NONE = 0
        NoFormat = 0
        KTB_NOFORMAT_STANDARD = 0
        KTB_AF_NONE = 0
        Standard_None = 0
        KTB_AUTOFORMAT_OFF = 0
        [Default] = 0
        Standart = 0
        NO_AUTOFORMAT = 0
        DT_None = 0
        KTB_AUTOFORMAT_CAPITALIZE_FIRSTLETTEROFEACHWORD = 1
    End Enum

    ''' <summary>Raised when the text does not match RegularExpression as the box is left.</summary>
    Public Event OnVaidationError(ByVal _ErrorMsg As String)

    Private _InputType As KTB_INPUTTYPES_SETTINGS
    Private _Precision As KTB_PRECISION_SETTINGS = KTB_PRECISION_SETTINGS.KTB_PRECISION_NONE
    Private _AutoFormat As KTB_AUTOFORMAT_SETTINGS
    Private _DisabledBackColor As Color = SystemColors.Control
    Private _DisabledForeColor As Color = SystemColors.GrayText
    Private _EnabledBackColor As Color
    Private _EnabledForeColor As Color

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        Me.New()
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    Public Property InputType() As KTB_INPUTTYPES_SETTINGS
        Get
            Return _InputType
        End Get
        Set(ByVal value As KTB_INPUTTYPES_SETTINGS)
            _InputType = value
        End Set
    End Property

    Public Property Precision() As KTB_PRECISION_SETTINGS
        Get
            Return _Precision
        End Get
        Set(ByVal value As KTB_PRECISION_SETTINGS)
            _Precision = value
        End Set
    End Property

    Public Property AutoFormat() As KTB_AUTOFORMAT_SETTINGS
        Get
            Return _AutoFormat
        End Get
        Set(ByVal value As KTB_AUTOFORMAT_SETTINGS)
            _AutoFormat = value
        End Set
    End Property

    ''' <summary>The characters a KTB_INPUT_CUSTOM box takes.</summary>
    Public Property CustomInputTypeString() As String
    ''' <summary>Pattern the text must match when the box is left; Nothing checks nothing.</summary>
    Public Property RegularExpression() As String
    Public Property RegularExpressionErrorMessage() As String
    ''' <summary>Shows RegularExpressionErrorMessage in a message box when the check fails.</summary>
    Public Property ShowMessage() As Boolean = True
    ''' <summary>False after the text failed the RegularExpression check.</summary>
    Public Property IsValidated() As Boolean
    ''' <summary>A mandatory box left empty is coloured MandatoryColor.</summary>
    Public Property MandatoryField() As Boolean
    Public Property MandatoryColor() As Color
    ''' <summary>Back colour while the box has the focus.</summary>
    Public Property EnterFocusColor() As Color
    ''' <summary>Back colour after the box lost the focus.</summary>
    Public Property LeaveFocusColor() As Color

    Public Property DisabledBackColor() As Color
        Get
            Return _DisabledBackColor
        End Get
        Set(ByVal value As Color)
            _DisabledBackColor = value
        End Set
    End Property

    Public Property DisabledForeColor() As Color
        Get
            Return _DisabledForeColor
        End Get
        Set(ByVal value As Color)
            _DisabledForeColor = value
        End Set
    End Property

    ''' <summary>True when c may be typed at position SelectionStart given the current text.</summary>
    Private Function IsAllowedChar(ByVal c As Char) As Boolean
        Select Case _InputType
            Case KTB_INPUTTYPES_SETTINGS.KTB_INPUTTYPE_ALPHA_NUMERIC
                Return Char.IsLetterOrDigit(c) OrElse c = " "c
            Case KTB_INPUTTYPES_SETTINGS.KTB_INTEGER_ONLY
                Return Char.IsDigit(c)
            Case KTB_INPUTTYPES_SETTINGS.KTB_NUMERIC_ONLY
                Return IsAllowedInNumber(c)
            Case KTB_INPUTTYPES_SETTINGS.KTB_EMAIL
                Return Char.IsLetterOrDigit(c) OrElse "@._-+".IndexOf(c) >= 0
            Case KTB_INPUTTYPES_SETTINGS.KTB_INPUT_CUSTOM
                Return String.IsNullOrEmpty(CustomInputTypeString) OrElse CustomInputTypeString.IndexOf(c) >= 0
            Case Else
                Return True
        End Select
    End Function

    Private Function IsAllowedInNumber(ByVal c As Char) As Boolean
        ' The text as it would be once c replaces the selection.
        Dim newText As String = Me.Text.Remove(Me.SelectionStart, Me.SelectionLength).Insert(Me.SelectionStart, c)
        Dim point As Integer = newText.IndexOf("."c)
        If Char.IsDigit(c) Then
            Return point < 0 OrElse _Precision < 0 OrElse newText.Length - point - 1 <= _Precision
        ElseIf c = "."c Then
            Return _Precision <> 0 AndAlso point = newText.LastIndexOf("."c) _
                AndAlso (_Precision < 0 OrElse newText.Length - point - 1 <= _Precision)
        End If
        Return False
    End Function

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Control keys (backspace, copy, paste) always pass.
        If Not Char.IsControl(e.KeyChar) AndAlso Not IsAllowedChar(e.KeyChar) Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        If Not EnterFocusColor.IsEmpty Then Me.BackColor = EnterFocusColor
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        If _AutoFormat = KTB_AUTOFORMAT_SETTINGS.KTB_AUTOFORMAT_CAPITALIZE_FIRSTLETTEROFEACHWORD AndAlso Me.Text <> "" Then
            Me.Text = StrConv(Me.Text, VbStrConv.ProperCase)
        End If
        If MandatoryField AndAlso Not MandatoryColor.IsEmpty AndAlso Me.Text.Trim() = "" Then
            Me.BackColor = MandatoryColor
        ElseIf Not LeaveFocusColor.IsEmpty Then
            Me.BackColor = LeaveFocusColor
        End If
        IsValidated = String.IsNullOrEmpty(RegularExpression) OrElse Regex.IsMatch(Me.Text, RegularExpression)
        If Not IsValidated Then
            RaiseEvent OnVaidationError(RegularExpressionErrorMessage)
            If ShowMessage AndAlso Not String.IsNullOrEmpty(RegularExpressionErrorMessage) Then
                MessageBox.Show(RegularExpressionErrorMessage, Me.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        If Me.Enabled Then
            If Not _EnabledBackColor.IsEmpty Then Me.BackColor = _EnabledBackColor
            If Not _EnabledForeColor.IsEmpty Then Me.ForeColor = _EnabledForeColor
        Else
            _EnabledBackColor = Me.BackColor
            _EnabledForeColor = Me.ForeColor
            Me.BackColor = _DisabledBackColor
            Me.ForeColor = _DisabledForeColor
        End If
        MyBase.OnEnabledChanged(e)
    End Sub

End Class
