' Stand-in for the commercial Janus edit controls (buttons, group boxes, option and check boxes,
' combo box, text, numeric and masked boxes), written for this program on Windows Forms controls.
' Only what the program's designers and forms use is here; the visual-style settings do nothing.
Imports GX = Janus.Windows.GridEX

Namespace Janus.Windows.EditControls

    Public Enum ComboStyle
        Combo
        DropDownList
    End Enum

    Public Enum TextAlignment
        Near
        Center
        Far
    End Enum

    Public Class UIButton
        Inherits Button
        Private tip As ToolTip
        Private tipText As String = ""

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle
        Public Property TextHorizontalAlignment As TextAlignment

        Public Property ToolTipText As String
            Get
                Return tipText
            End Get
            Set(value As String)
                tipText = If(value, "")
                If tip Is Nothing Then tip = New ToolTip()
                tip.SetToolTip(Me, tipText)
            End Set
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso tip IsNot Nothing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class UIGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public Property VisualStyle As Global.Janus.Windows.UI.Dock.PanelVisualStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UIRadioButton
        Inherits RadioButton
        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle
    End Class

    Public Class UICheckBox
        Inherits CheckBox
        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle
    End Class

    Public Class UIComboBoxItemFormatStyle
        Public Property Alpha As Integer
    End Class

    ''' <summary>An item of a UIComboBox: the text shown and the value behind it.</summary>
    Public Class UIComboBoxItem
        Public Property Text As String = ""
        Public Property Value As Object
        Public Property IsSeparator As Boolean
        Public ReadOnly Property FormatStyle As New UIComboBoxItemFormatStyle
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>A combo box of UIComboBoxItem; SelectedValue selects the item of an equal value.</summary>
    Public Class UIComboBox
        Inherits ComboBox

        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle

        Public Property ComboStyle As ComboStyle
            Get
                Return If(DropDownStyle = ComboBoxStyle.DropDownList, ComboStyle.DropDownList, ComboStyle.Combo)
            End Get
            Set(value As ComboStyle)
                DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Shadows Property SelectedValue As Object
            Get
                Dim it = TryCast(SelectedItem, UIComboBoxItem)
                Return If(it Is Nothing, Nothing, it.Value)
            End Get
            Set(value As Object)
                For i = 0 To Items.Count - 1
                    Dim it = TryCast(Items(i), UIComboBoxItem)
                    If it IsNot Nothing AndAlso SameValue(it.Value, value) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property

        ' Values equal in number match whatever their type (Short 0 from the designer, Int64 0 or
        ' "0" from the database); other values match by their text.
        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing OrElse IsDBNull(a) OrElse IsDBNull(b) Then Return False
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDec(a) = CDec(b)
            Return CStr(a) = CStr(b)
        End Function

        Public Overrides Property Text As String
            Get
                If DropDownStyle = ComboBoxStyle.DropDownList Then
                    Return If(SelectedItem Is Nothing, "", SelectedItem.ToString())
                End If
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
    End Class

End Namespace

Namespace Janus.Windows.GridEX.EditControls

    Friend Module Allineamenti
        Friend Function Allineamento(value As GX.TextAlignment) As HorizontalAlignment
            Return If(value = GX.TextAlignment.Near, HorizontalAlignment.Left,
                      If(value = GX.TextAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Right))
        End Function
    End Module

    Public Class EditBox
        Inherits TextBox
        Public Property VisualStyle As Global.Janus.Windows.GridEX.VisualStyle
    End Class

    ''' <summary>
    ''' A text box holding a number: Value is a Decimal (empty text, Nothing, DBNull and "" give 0),
    ''' and setting Value shows it with FormatString (or with DecimalDigits decimals).
    ''' </summary>
    Public Class NumericEditBox
        Inherits TextBox
        Private val As Decimal
        Private fmt As String = ""
        Private digits As Integer = 2

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
        End Sub

        Public Property VisualStyle As Global.Janus.Windows.GridEX.VisualStyle
        ''' <summary>
        ''' ValueType and FormatMask are stored but never read, so Value is always a Decimal, while
        ''' in Janus the value takes the data type that ValueType names.
        ''' </summary>
        Public Property ValueType As Global.Janus.Windows.GridEX.NumericEditValueType
        Public Property FormatMask As Global.Janus.Windows.GridEX.NumericEditFormatMask

        Public Property FormatString As String
            Get
                Return fmt
            End Get
            Set(value As String)
                fmt = If(value, "")
            End Set
        End Property

        Public Property DecimalDigits As Integer
            Get
                Return digits
            End Get
            Set(value As Integer)
                digits = value
            End Set
        End Property

        Public WriteOnly Property TextAlignment As Global.Janus.Windows.GridEX.TextAlignment
            Set(value As Global.Janus.Windows.GridEX.TextAlignment)
                TextAlign = Allineamento(value)
            End Set
        End Property

        Public Property Value As Object
            Get
                Return val
            End Get
            Set(value As Object)
                Dim d = ToDecimal(value)
                Dim f = If(fmt <> "", fmt, "0" & If(digits > 0, "." & New String("0"c, digits), ""))
                MyBase.Text = d.ToString(f)
                val = d
            End Set
        End Property

        Private Shared Function ToDecimal(v As Object) As Decimal
            If v Is Nothing OrElse IsDBNull(v) Then Return 0D
            If TypeOf v Is String Then
                Dim d As Decimal
                Return If(Decimal.TryParse(CStr(v).Trim(), d), d, 0D)
            End If
            Try
                Return Convert.ToDecimal(v)
            Catch ex As Exception
                Return 0D
            End Try
        End Function

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            val = ToDecimal(MyBase.Text)
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c OrElse
                    (digits > 0 AndAlso sep.Contains(e.KeyChar))) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>A masked text box whose Text is "" while nothing has been typed.</summary>
    Public Class MaskedEditBox
        Inherits MaskedTextBox

        Public Property Numeric As Boolean
        Public Property VisualStyle As Global.Janus.Windows.GridEX.VisualStyle

        Public WriteOnly Property TextAlignment As Global.Janus.Windows.GridEX.TextAlignment
            Set(value As Global.Janus.Windows.GridEX.TextAlignment)
                TextAlign = Allineamento(value)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Dim t = MyBase.Text
                If t Is Nothing OrElse Not t.Any(Function(c) Char.IsLetterOrDigit(c)) Then Return ""
                Return t
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
    End Class

End Namespace
