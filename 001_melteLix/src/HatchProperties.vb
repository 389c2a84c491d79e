' Holds a hatch brush setting (pen color, back color, HatchStyle) and converts it for the
' PropertyGrid and the forms designer through HatchPropertiesConverter. Setters store the value
' and raise the argument-less PropertyChanged event, while the constructor fills the fields
' without raising it. The converter reads comma-separated text and fills empty fields with
' defaults. It writes the same layout back and builds an InstanceDescriptor naming the
' three-argument constructor for designer code. Conversion failures in ConvertFrom and ConvertTo
' surface as ArgumentException.
Option Compare Text
Imports System
Imports System.ComponentModel

<System.ComponentModel.TypeConverter(GetType(HatchPropertiesConverter))> _
Public Class HatchProperties
    Public Delegate Sub PropertyChangedEventHandler()
    Public Event PropertyChanged As PropertyChangedEventHandler
    Private __PenColor As Color
    Private __BackColor As Color
    Private __HatchStyle As Drawing2D.HatchStyle
    Public Property PenColor() As Color
        Get
            Return __PenColor
        End Get
        Set(ByVal Value As Color)
            __PenColor = Value
            ' Raised after each assignment whether or not the value changed, with no arguments, so
            ' a listener must read back the properties it needs.
            RaiseEvent PropertyChanged()
        End Set
    End Property
    Public Property BackColor() As Color
        Get
            Return __BackColor
        End Get
        Set(ByVal Value As Color)
            __BackColor = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property
    Public Property HatchStyle() As Drawing2D.HatchStyle
        Get
            Return __HatchStyle
        End Get
        Set(ByVal Value As Drawing2D.HatchStyle)
            __HatchStyle = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property
    ''' <summary>
    ''' The parameter order pen, back, style must stay as it is: ConvertTo finds this constructor by
    ''' exactly these types, and the designer calls it with values in that order.
    ''' </summary>
    Public Sub New(ByVal penColor As Color, ByVal BackColor As Color, ByVal HatchStyle As Drawing2D.HatchStyle)
        __PenColor = penColor
        __BackColor = BackColor
        __HatchStyle = HatchStyle
    End Sub
End Class

Friend Class HatchPropertiesConverter
    Inherits ExpandableObjectConverter
    Overloads Overrides Function CanConvertFrom( _
       ByVal context As ITypeDescriptorContext, _
       ByVal sourceType As Type) As [Boolean]
        If sourceType Is GetType(String) Then
            Return True
        End If

        Return MyBase.CanConvertFrom(context, sourceType)
    End Function
    Overloads Overrides Function CanConvertTo( _
       ByVal context As ITypeDescriptorContext, _
       ByVal destinationType As Type) As [Boolean]
        If destinationType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) Or destinationType Is GetType(String) Then
            Return True
        End If

        Return MyBase.CanConvertTo(context, destinationType)
    End Function
    Overloads Overrides Function ConvertFrom( _
       ByVal context As ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, _
       ByVal value As Object) As Object
        Dim v As String = ""
        Try
            v = CStr(value)
            ' CStr of Nothing stays Nothing, so a null value skips all parsing and the method
            ' returns Nothing.
            If Not v Is Nothing Then
                v = v.Trim()
                ' A string that is blank after trimming goes to the base converter, which cannot
                ' turn a string into an object and throws; the Catch below turns that into an
                ' ArgumentException.
                If v.Length Then

                    If (culture Is Nothing) Then
                        culture = System.Globalization.CultureInfo.CurrentCulture
                    End If

                    ' Split the string 
                    Dim s As String() = v.Split(","c)

                    ' Pull the values from the string
                    Dim __PenColor As Color
                    Dim __BackColor As Color
                    Dim __HatchStyle As Drawing2D.HatchStyle
                    ' Each empty field takes a default, so "#FF0000,," gives a red pen, a
                    ' Transparent back color and HatchStyle.Horizontal. Fewer than three fields
                    ' makes s(2) fail with IndexOutOfRangeException, which is reported below as an
                    ' invalid string.
                    If IsNothing(s(0)) OrElse s(0) = "" Then
                        __PenColor = Color.Black
                    Else
                        __PenColor = Drawing.ColorTranslator.FromHtml(s(0))
                    End If
                    If IsNothing(s(1)) OrElse s(1) = "" Then
                        __BackColor = Color.Transparent
                    Else
                        __BackColor = Drawing.ColorTranslator.FromHtml(s(1))
                    End If
                    If IsNothing(s(2)) OrElse s(2) = "" Then
                        __HatchStyle = Drawing2D.HatchStyle.Horizontal
                    Else
                        ' The field must be the numeric enum value, as ConvertTo writes it;
                        ' non-numeric text throws and is reported as invalid.
                        __HatchStyle = CInt(s(2))


                    End If
                    Return New HatchProperties(__PenColor, __BackColor, __HatchStyle)


                Else

                    Return MyBase.ConvertFrom(context, culture, value)
                End If
            End If

        Catch ex As Exception
            ' Occurs when the string is invalid
            Throw New ArgumentException("Invalid string for conversion - " & v)
        End Try
        Return Nothing
    End Function
    Overloads Overrides Function ConvertTo( _
       ByVal context As ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, _
       ByVal value As Object, _
       ByVal destinationType As Type) As Object
        ' DirectCast throws for a value of another type, and a Nothing value fails on the first
        ' member access; the Catch turns either into an ArgumentException with the cause as inner
        ' exception.
        Try
            ' Convert to Lout instance
            Dim lout As HatchProperties = DirectCast(value, HatchProperties)

            If destinationType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) Then
                ' Define the parameters the constructor takes
                Dim pTypes As System.Type() = {GetType(System.Drawing.Color), GetType(System.Drawing.Color), GetType(System.Drawing.Drawing2D.HatchStyle)}

                ' GetConstructor matches the parameter types in order (Color, Color, HatchStyle),
                ' so they must mirror the constructor.
                Dim ci As System.Reflection.ConstructorInfo = GetType(HatchProperties).GetConstructor(pTypes)

                ' Create an object array with the variables
                Dim pValues() As Object = {lout.PenColor, lout.BackColor, lout.HatchStyle}

                ' Construct the InstanceDescriptor
                Return New System.ComponentModel.Design.Serialization.InstanceDescriptor(ci, pValues)
            End If

            If destinationType Is GetType(String) Then
                If culture Is Nothing Then
                    culture = System.Globalization.CultureInfo.CurrentCulture
                End If

                ' Create a delimited string from our object
                Dim sArray(3) As String
                ' sArray(3) has four slots but only three are filled, so Join ends with a comma:
                ' Black, Transparent and HatchStyle 0 give "Black,Transparent,0,". ConvertFrom
                ' reads just the first three fields and ignores the empty fourth.
                sArray(0) = Drawing.ColorTranslator.ToHtml(lout.PenColor)
                sArray(1) = Drawing.ColorTranslator.ToHtml(lout.BackColor)
                sArray(2) = CInt(lout.HatchStyle)
                Return Join(sArray, ",")
            End If

            Return MyBase.ConvertTo(context, culture, value, destinationType)
        Catch ex As Exception
            Throw New System.ArgumentException(ex.Message, ex)
        End Try

        ' Throw an exception if we get this far
        Throw New System.ArgumentException()
    End Function
End Class
