' Holds a shadow setting (color, Shadowpositions value, Int16 width) and converts it for the
' PropertyGrid and the forms designer through ShadowPropertiesConverter. Setters store their value
' and raise the argument-less PropertyChanged event, while the constructor sets the fields without
' raising it. The converter parses comma-separated text of color, position number and width into a
' new instance and writes the same layout back. It also produces an InstanceDescriptor naming the
' three-argument constructor. Unlike the hatch converter, no field here has a default, so every
' field must be present and valid.
Imports System
Imports System.ComponentModel

<System.ComponentModel.TypeConverter(GetType(ShadowPropertiesConverter))> _
Public Class ShadowProperties
    Public Delegate Sub PropertyChangedEventHandler()
    Public Event PropertyChanged As PropertyChangedEventHandler
    Private __ShadowWidth As Int16
    Private __ShadowColor As Color
    Private __ShadowPostion As Shadowpositions

    ''' <summary>
    ''' DefaultValue(5) only tells the designer which value needs no persisting and what Reset
    ''' restores; the field itself gets its value from the constructor.
    ''' </summary>
    <Description("Set the border width for shadow"), _
    DefaultValue(5), _
    NotifyParentPropertyAttribute(True), _
    Browsable(True)> _
    Public Property ShadowWidth() As Int16
        Get
            Return __ShadowWidth
        End Get
        Set(ByVal Value As Int16)
            __ShadowWidth = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property
    <BrowsableAttribute(True), _
    DescriptionAttribute("Select the shadow color"), _
    NotifyParentPropertyAttribute(True)> _
    Public Property ShadowColor() As Color
        Get
            Return __ShadowColor
        End Get
        Set(ByVal Value As Color)
            __ShadowColor = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property
    <DefaultValueAttribute(0), _
    DescriptionAttribute("Select the shadow position"), _
    NotifyParentPropertyAttribute(True), _
    Browsable(True)> _
    Public Property ShadowPostion() As Shadowpositions
        Get
            Return __ShadowPostion
        End Get
        Set(ByVal Value As Shadowpositions)
            __ShadowPostion = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property
    
    ''' <summary>
    ''' The parameters run color, position, width, the same order as the text form and the
    ''' InstanceDescriptor arguments; ConvertTo finds this constructor by these exact types.
    ''' </summary>
    Public Sub New(ByVal ShadowColor As Color, ByVal ShadowPosition As Shadowpositions, ByVal ShadowWidth As Int16)
        With Me
            .__ShadowColor = ShadowColor
            .__ShadowPostion = ShadowPosition
            .__ShadowWidth = ShadowWidth
        End With
    End Sub

End Class

Friend Class ShadowPropertiesConverter
    Inherits ExpandableObjectConverter
    Overloads Overrides Function CanConvertFrom( _
       ByVal context As ITypeDescriptorContext, _
       ByVal sourceType As Type) As [Boolean]
        Try

            If sourceType Is GetType(String) Then
                Return True
            End If

            Return MyBase.CanConvertFrom(context, sourceType)
        Catch ex As Exception
            ' A failure is shown in a message box, and the function then ends without a Return,
            ' giving the Boolean default False.
            MsgBox(ex.ToString)
        End Try

    End Function
    Overloads Overrides Function CanConvertTo( _
       ByVal context As ITypeDescriptorContext, _
       ByVal destinationType As Type) As [Boolean]
        Try
            If destinationType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) Or destinationType Is GetType(String) Then
                Return True
            End If

            Return MyBase.CanConvertTo(context, destinationType)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Function
    Overloads Overrides Function ConvertFrom( _
       ByVal context As ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, _
       ByVal value As Object) As Object
        Dim v As String = ""
        Try
            v = CStr(value)
            ' A Nothing value leaves v as Nothing, so parsing is skipped and the method returns
            ' Nothing.
            If Not v Is Nothing Then
                v = v.Trim()
                ' Text that is blank after trimming goes to the base converter, which throws for a
                ' string; the Catch reports it as an invalid string.
                If v.Length Then

                    If (culture Is Nothing) Then
                        culture = System.Globalization.CultureInfo.CurrentCulture
                    End If

                    ' Split the string 
                    Dim s As String() = v.Split(","c)

                    ' Pull the values from the string
                    Dim __ShadowColor As Color = Drawing.ColorTranslator.FromHtml(s(0))
                    ' For "Gray,2,5" this gives Color.Gray, position 2 and width 5. A missing
                    ' field, a non-numeric position or an unknown color throws and is reported as
                    ' invalid, and an extra fourth field is ignored.
                    Dim __ShadowPosition As Shadowpositions = CInt(s(1))
                    ' CShort rejects values outside -32768 to 32767 with an OverflowException, so
                    ' "Gray,2,40000" is reported as an invalid string.
                    Dim __ShadowWidth As Int16 = CShort(s(2))

                    ' Create a new shadowProperties object based on the string
                    Return New ShadowProperties(__ShadowColor, __ShadowPosition, __ShadowWidth)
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
        ' Any failure here, including a value that is not ShadowProperties, ends in an
        ' ArgumentException that carries the original exception as its inner exception.
        Try
            ' Convert to ShadowPRoperties instance
            Dim shadow As ShadowProperties = DirectCast(value, ShadowProperties)

            If destinationType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) Then
                ' Define the parameters the constructor takes
                Dim pTypes As System.Type() = {GetType(System.Drawing.Color), GetType(melteLix.Shadowpositions), GetType(Int16)}

                Dim ci As System.Reflection.ConstructorInfo = GetType(ShadowProperties).GetConstructor(pTypes)

                ' Create an object array with the variables
                Dim pValues() As Object = {shadow.ShadowColor, shadow.ShadowPostion, shadow.ShadowWidth}

                ' Construct the InstanceDescriptor
                Return New System.ComponentModel.Design.Serialization.InstanceDescriptor(ci, pValues)
            End If

            If destinationType Is GetType(String) Then
                If culture Is Nothing Then
                    culture = System.Globalization.CultureInfo.CurrentCulture
                End If

                ' Create a delimited string from our object
                Dim sArray(3) As String
                ' Four slots with only three filled make Join end in a comma, so Gray, position 2
                ' and width 5 become "Gray,2,5,", and ConvertFrom ignores the trailing empty
                ' field.
                sArray(0) = Drawing.ColorTranslator.ToHtml(shadow.ShadowColor)
                sArray(1) = CInt(shadow.ShadowPostion)
                sArray(2) = CInt(shadow.ShadowWidth)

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
