Option Compare Text

Imports System
Imports System.ComponentModel
Imports System.Design
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

<DefaultProperty("DataType")> _
Partial Public Class dormevanTextBoxValid
    Inherits dormevanTextBox

    Protected _oldText As String = ""
    Protected _dataType As TypeCode = TypeCode.String
    ''' <summary>
    ''' "None" means no limit; every range check is skipped while a bound holds it.
    ''' </summary>
    Protected _minValue As String = "None"
    Protected _maxValue As String = "None"
    Protected _acceptnulls As Boolean = True

    Public Event BelowMin(ByVal AttemptedValue As String)
    Public Event AboveMax(ByVal AttemptedValue As String)
    Public Event InvalidTextChange(ByVal AttemptedValue As String)

    ' TypeCodes
    ' Empty = No data
    ' String = String (default)
    ' Int32 = A 32-bit signed integer type 
    ' Boolean = True/False
    ' Char = Unicode character type
    ' DBNull = Not a valid value type
    ' DateTime = Date/Time data type
    ' Decimal = Fixed precision and scale numeric values 
    ' Double = Floating point type
    ' Object = Object
    ' SByte = A 8-bit signed integer type 
    ' Int64 = A 64-bit signed integer type 
    ' Int16 = A 16-bit signed integer type 
    ' UInt32 = A 32-bit unsigned integer type 
    ' UInt64 = A 64-bit unsigned integer type 
    ' UInt16 = A 16-bit unsigned integer type 

    <Description("Data type for validation."), Category("Validation"), DefaultValue(TypeCode.String)> Property DataType() As TypeCode
        Get
            Return _dataType
        End Get
        Set(ByVal Value As TypeCode)
            _dataType = Value
            ' reset MinValue and MaxValue after changing DataType
            Dim oldMin As String = _minValue
            Dim oldMax As String = _maxValue
            _minValue = "None"
            _maxValue = "None"
            If oldMin <> "None" Then MinValue = oldMin
            If oldMax <> "None" Then MaxValue = oldMax
        End Set
    End Property

    <Description("Minimum value."), Category("Validation"), DefaultValue("None")> Property MinValue() As String
        Get
            Return _minValue
        End Get
        Set(ByVal Value As String)
            ' ensure that Value can be converted to DataType:
            Try
                ' The converted result is discarded; the call only tests that Value converts.
                Convert.ChangeType(Value, DataType)
            Catch ex As Exception
                _minValue = "None"
                Exit Property
            End Try

            ' check with MaxValue
            If MaxValid(Value) Then
                _minValue = Value
            End If
        End Set
    End Property

    <Description("Maximum value."), Category("Validation"), DefaultValue("None")> Property MaxValue() As String
        Get
            Return _maxValue
        End Get
        Set(ByVal Value As String)
            ' ensure that Value can be converted to DataType:
            Try
                Convert.ChangeType(Value, DataType)
            Catch ex As Exception
                _maxValue = "None"
                Exit Property
            End Try

            ' check with MinValue
            If MinValid(Value) Then
                _maxValue = Value
            End If
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        ' Restoring _oldText in the Catch raises TextChanged again; this test makes that second
        ' call do nothing.
        If _oldText <> Text Then

            ' check that edit reuslts in a valid value
            Dim curSelStart As Integer = Me.SelectionStart - (Text.Length - _oldText.Length)
            Try
                If Text.Length > 0 Then
                    Select Case DataType
                        ' Boolean and DateTime are not checked while typing; OnValidating checks
                        ' them when leaving the field.
                        Case TypeCode.Boolean, TypeCode.DateTime
                            ' ToBoolean jumbles any string into a boolean, 
                            ' no error checking possible.
                            ' ToDateTime converts a significant amount of range into DateTime,
                            ' so it may not be pratical to test validity as you type.
                        Case Else
                            If Text <> "-" Then
                                Convert.ChangeType(Text, DataType)
                                If Not ValidMinMaxOnEdit() Then Throw New Exception("Min/max exception")
                            End If
                    End Select
                End If
                ' after error checking on minmax and datatype
                SelectedValue = Text
                _oldText = Text

                ' TextChanged handlers only see edits that passed the checks.
                MyBase.OnTextChanged(e)

            Catch ex As Exception
                Dim txt As String = Text
                Text = _oldText
                ' put insertion point back on screen after backing out chars
                If _oldText.Length < curSelStart Then
                    Me.SelectionStart = _oldText.Length
                ElseIf curSelStart < 0 Then
                    Me.SelectionStart = 0
                Else
                    Me.SelectionStart = curSelStart
                End If

                ' Handlers receive the rejected text, not the restored text.
                RaiseEvent InvalidTextChange(txt)
            End Try
        End If
    End Sub

    Private Function ValidMinMaxOnEdit() As Boolean
        ' called only when text is known to convert to DataType, 
        ' so we just need to validate against min & max values

        ValidMinMaxOnEdit = True
        Select Case DataType
            Case TypeCode.SByte, TypeCode.Byte, TypeCode.Int16, TypeCode.UInt16, _
                TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64, _
                TypeCode.Single, TypeCode.Double, TypeCode.Decimal

                ' LineAttempt is our current amount of text in a numeric text box
                Dim LineAttempt As Double = Convert.ToDouble(Me.Text)
                ' While typing, negative numbers are checked only against the minimum and others
                ' only against the maximum, so partial input such as "5" on the way to "50" is not
                ' rejected by a minimum of 10; the full check runs in OnValidating.
                If LineAttempt < 0 Then
                    If Not (MinValid()) Then
                        Return False
                    End If
                Else
                    If Not (MaxValid()) Then
                        Return False
                    End If
                End If

            Case TypeCode.Char, TypeCode.String
                ' Strings are only checked against the maximum while typing; the minimum waits for
                ' OnValidating.
                If Not MaxValid() Then Return False
        End Select
    End Function

    Private Sub ValidateMinMax()
        Dim PassValue As String = Text
        ' Text is cleared before the event, so handlers get the out-of-range value through
        ' PassValue.
        If Not MinValid() Then
            Me.Text = ""
            RaiseEvent BelowMin(PassValue)
        ElseIf Not MaxValid() Then
            Me.Text = ""
            RaiseEvent AboveMax(PassValue)
        End If
    End Sub

    Private Overloads Function MaxValid(ByVal TextToValidate As String) As Boolean
        ' An empty string equals vbNullString here, so passing "" also checks the current Text.
        If TextToValidate = vbNullString Then TextToValidate = Text

        MaxValid = True
        If _maxValue <> "None" Then
            Select Case DataType
                Case TypeCode.SByte, TypeCode.Byte, TypeCode.Int16, TypeCode.UInt16, _
                    TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64, _
                    TypeCode.Single, TypeCode.Double, TypeCode.Decimal

                    ' Every numeric type is compared as Double.
                    If (Convert.ToDouble(_maxValue) < Convert.ToDouble(TextToValidate)) Then Return False


                Case TypeCode.Char, TypeCode.String
                    ' Option Compare Text makes this comparison case-insensitive; with maximum
                    ' "M", both "n" and "Ma" are rejected.
                    If (Convert.ToString(_maxValue) < Convert.ToString(TextToValidate)) Then Return False

                Case TypeCode.Boolean
                    ' when min and max are same for boolean, is a toggle, 
                    ' special case to disallow typed values
                    If _minValue = _maxValue AndAlso TextToValidate <> _minValue Then Return False

                Case TypeCode.DateTime
                    If (DateTime.Compare(Convert.ToDateTime(_maxValue), Convert.ToDateTime(TextToValidate)) < 0) Then Return False

            End Select
        End If
    End Function
    Private Overloads Function MaxValid() As Boolean
        MaxValid = MaxValid(vbNullString)
    End Function

    Private Overloads Function MinValid(ByVal TextToValidate As String) As Boolean
        ' check with MinValue
        If TextToValidate = vbNullString Then TextToValidate = Text
        MinValid = True
        If _minValue <> "None" Then
            Select Case DataType
                Case TypeCode.SByte, TypeCode.Byte, TypeCode.Int16, TypeCode.UInt16, _
                    TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64, _
                    TypeCode.Single, TypeCode.Double, TypeCode.Decimal

                    ' Every numeric type is compared as Double.
                    If (Convert.ToDouble(_minValue) > Convert.ToDouble(TextToValidate)) Then Return False


                Case TypeCode.Char, TypeCode.String
                    If (Convert.ToString(_minValue) > Convert.ToString(TextToValidate)) Then Return False

                Case TypeCode.DateTime
                    If (DateTime.Compare(Convert.ToDateTime(_minValue), Convert.ToDateTime(TextToValidate)) > 0) Then Return False

            End Select
        End If

    End Function
    Private Overloads Function MinValid() As Boolean
        MinValid = MinValid(vbNullString)
    End Function

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            If Text.Length > 0 Then
                Select Case DataType
                    Case TypeCode.Boolean, TypeCode.DateTime
                        ' A Boolean or DateTime that fails to convert lands in the Catch below.
                        Convert.ChangeType(Text, DataType)
                        ' ToBoolean jumbles any string into a boolean, 
                        ' so can't use as converter/validator here
                        ' ToDateTime converts a significant amount of range into DateTime,
                        ' so it may not be pratical to test validity as you type.
                End Select
                ValidateMinMax()
            End If

            MyBase.OnValidating(e)

        Catch ex As Exception
            ' Cancelling keeps focus in the box, and its text is cleared.
            e.Cancel = True
            Text = ""
        End Try
    End Sub

    Public Event SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub RaiseSelectedValueChanged()
        RaiseEvent SelectedValueChanged(Me, Nothing)
    End Sub

    <Bindable(True)> _
    Property SelectedValue() As Object
        Get
            ' With AcceptNulls, an empty box reads as DBNull.Value for data binding; otherwise it
            ' reads as "".
            If AcceptNulls And Text = "" Then Return (DBNull.Value)
            Return Text
        End Get
        Set(ByVal Value As Object)
            ' ChangeType will crash here if Value is a null, 
            '  so test for Null explicitly before trying to change type:
            If TypeOf (Value) Is DBNull Then
                If Text = "" Then RaiseSelectedValueChanged() Else Text = ""
            Else
                Try
                    ' Assigning Text runs OnTextChanged, so a value that fails DataType or maximum
                    ' is reverted and InvalidTextChange is raised.
                    Dim newText As String = Convert.ToString((Value))
                    If String.Equals(Text, newText) Then
                        RaiseSelectedValueChanged()
                    Else
                        Text = newText
                    End If
                Catch ex As Exception
                    Throw New Exception("SelectedValue change regected.  Requires a value type convertable to a string.")
                End Try
            End If
        End Set
    End Property

    <DefaultValue(True), Category("Data")> Property AcceptNulls() As Boolean
        Get
            Return _acceptnulls
        End Get
        Set(ByVal Value As Boolean)
            _acceptnulls = Value
        End Set
    End Property

End Class
