Option Compare Text
Imports System.ComponentModel
''' <summary>
''' Lets the grid expand this group and lets the designer serialize it as a constructor call.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(TextPropertiesConverter))> _
Public Class TextProperties
    Public Delegate Sub PropertyChangedEventHandler()
    Public Event PropertyChanged As PropertyChangedEventHandler

    ''' <summary>
    ''' Attribute arguments must be constants, which is why the defaults are declared here for the
    ''' DefaultValue attributes.
    ''' </summary>
    Const DEFAULT__TEXT As String = ""
    Const DEFAULT__TEXT_ALIGNMENT As ContentAlignment = ContentAlignment.TopCenter

    Private __Text As String
    Private __TextFont As Font
    Private __TextColor As Color
    Private __TextALignment As ContentAlignment

    ''' <summary>
    ''' DefaultValue affects only the grid's display and reset. The constructor takes whatever Text
    ''' it is given.
    ''' </summary>
    <NotifyParentPropertyAttribute(True), _
    DefaultValue(DEFAULT__TEXT), _
    Description("Set the text"),
    Browsable(True)> _
    Public Property Text() As String
        Get
            Return Me.__Text
        End Get
        Set(ByVal Value As String)
            Me.__Text = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property

    <NotifyParentPropertyAttribute(True), _
    Browsable(True), _
    DescriptionAttribute("Set the text font")> _
    Public Property TextFont() As Font
        Get
            Return Me.__TextFont
        End Get
        Set(ByVal Value As Font)
            Me.__TextFont = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property
    <NotifyParentPropertyAttribute(True), _
    DescriptionAttribute("Set the text color"), _
    BrowsableAttribute(True)> _
    Public Property TextColor() As Color
        Get
            Return Me.__TextColor
        End Get
        Set(ByVal Value As Color)
            Me.__TextColor = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property

    <BrowsableAttribute(True), _
    DefaultValueAttribute(DEFAULT__TEXT_ALIGNMENT), _
    DescriptionAttribute("Set the text alignment"), _
    NotifyParentPropertyAttribute(True)> _
    Public Property TextAlignment() As ContentAlignment
        Get
            Return Me.__TextALignment
        End Get
        Set(ByVal Value As ContentAlignment)
            Me.__TextALignment = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property

    ' Used to create a new object based on the constructor values
    Public Sub New(ByVal Text As String, ByVal TextFont As Font, ByVal TextColor As Color, _
                                        ByVal TextAlignment As ContentAlignment)
        ' Fields are set directly, so construction raises no PropertyChanged. The parameter order
        ' must stay in step with pTypes in ConvertTo, or GetConstructor finds nothing.
        Try
            Me.__Text = Text
            Me.__TextFont = TextFont
            Me.__TextColor = TextColor
            Me.__TextALignment = TextAlignment
        Catch ex As Exception
            Throw New System.ArgumentException()
        End Try
    End Sub

End Class
''' <summary>
''' Exactly four comma-separated fields are exchanged, in the order Text, Font, Color, Alignment.
''' </summary>
Public Class TextPropertiesConverter
    Inherits ExpandableObjectConverter

    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As [Boolean]
        ' We can only convert from ...
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As [Boolean]
        ' We can convert back to ...
        If destinationType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) Or destinationType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function

    ''' <summary>
    ''' Nothing input returns Nothing. An empty or blank string goes to the base converter. Any
    ''' parse failure becomes an ArgumentException quoting the trimmed input.
    ''' </summary>
    Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim v As String = ""
        Try
            ' If the value of our PropertyGrid's cell is a string ...
            v = CType(value, String)
            If Not v Is Nothing Then
                ' Trim the String
                v = v.Trim()
                ' Check to see if the string is empty
                If v.Length Then
                    ' Each comma starts a new field. Surplus fields are taken to belong to the font
                    ' part and are joined back into it, so the text part must contain no comma.
                    ' Fewer than four fields fails indexing and is reported as invalid.
                    If (culture Is Nothing) Then
                        culture = System.Globalization.CultureInfo.CurrentCulture
                    End If

                    ' Split the string 
                    ' Split the cell value into it's sub-values without removing empty values 
                    Dim Values() As String = v.Split(CType(",", Char))
                    If Values.Length > 4 Then
                        Values = New String() {Values(0), String.Join(",", Values, 1, Values.Length - 3), _
                            Values(Values.Length - 2), Values(Values.Length - 1)}
                    End If
                    ' Extract the sub-values 
                    ' - The first sub-value is the text which may be 
                    '   an empty string 
                    Dim __Text As String = Values(0)
                    ' - The second sub-value is the font which may be
                    '   all empty  
                    Dim __TextFont As Font
                    ' Check for an empty font 
                    If IsNothing(Values(1)) OrElse Values(1) = "" Then
                        ' Set the font to nothing
                        __TextFont = Nothing
                    Else
                        ' Set the font using a FontConverter
                        Dim FC As New FontConverter
                        ' FontConverter parses the field as a font description. Text it cannot
                        ' read lands in the Catch.
                        __TextFont = CType(FC.ConvertFromString(Values(1)), Font)
                    End If
                    ' - The third sub-value is the color which may be 
                    '   empty
                    Dim __TextColor As Color
                    ' Check for an empty color string
                    If IsNothing(Values(2)) OrElse Values(2) = "" Then
                        ' Set the color to nothing 
                        __TextColor = Color.Empty
                    Else
                        ' Set the color using a ColorTranslator 
                        __TextColor = ColorTranslator.FromHtml(Values(2))
                    End If
                    ' - The fourth sub-value is the alignment which 
                    '   may be empty
                    Dim __TextALignment As ContentAlignment
                    ' An empty field gives the raw value 0, not DEFAULT__TEXT_ALIGNMENT. Otherwise
                    ' the number is cast to the enum, e.g. "2" gives TopCenter.
                    If IsNothing(Values(3)) OrElse Values(3) = "" Then
                        ' Set the alignment to nothing 
                        __TextALignment = CType(0, ContentAlignment)
                    Else
                        ' Set the Alignment 
                        __TextALignment = CType(Values(3), ContentAlignment)
                    End If
                    ' Create a new object based on text, font, color and alignment
                    Return New TextProperties(__Text, __TextFont, __TextColor, __TextALignment)
                Else
                    ' The string is empty
                    Return MyBase.ConvertFrom(context, culture, value)
                End If
            End If
        Catch
            ' Occurs when the string is invalid
            Throw New ArgumentException("Invalid string for conversion - " & v)
        End Try
        Return Nothing
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As object, ByVal destinationType As type) As Object
        Try
            ' Cast first, so a value of another type fails here and ends in the ArgumentException
            ' below.
            Dim mytext As TextProperties = DirectCast(value, TextProperties)
            ' Convert to InstanceDescriptor 
            If destinationType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) Then
                ' Define the parameters the constructor takes 
                Dim pTypes() As Type = New Type() {GetType(String), GetType(Font), GetType(Color), _
GetType(ContentAlignment)}
                Dim ci As Reflection.ConstructorInfo = GetType(TextProperties).GetConstructor(pTypes)
                ' Create an object array with the variables 
                Dim pValues() As Object = {mytext.Text, mytext.TextFont, mytext.TextColor, _
mytext.TextAlignment}
                ' Construct the InstanceDescriptor 
                Return New System.ComponentModel.Design.Serialization.InstanceDescriptor(ci, pValues)
            End If
            ' Check for a string 
            If destinationType Is GetType(String) Then
                ' Check for nothing for the culture info 
                If culture Is Nothing Then
                    culture = System.Globalization.CultureInfo.CurrentCulture
                End If
                ' Create a delimited string 
                ' The order is Text, Font, Color, Alignment 
                Dim sArray(3) As String
                ' The text is written as-is. A comma inside it would be read back as a field
                ' separator.
                sArray(0) = mytext.Text
                sArray(1) = TypeDescriptor.GetConverter(GetType(Font)).ConvertToString(mytext.TextFont)
                sArray(2) = Drawing.ColorTranslator.ToHtml(mytext.TextColor)
                ' Alignment is written as its integer, e.g. TopCenter becomes "2", which
                ' ConvertFrom casts back to the same member.
                sArray(3) = CInt(mytext.TextAlignment)
                ' All four slots (0 to 3) are filled, so unlike the other converters there is no
                ' trailing empty field.
                Return Join(sArray, ",")
            End If
            ' Return the Base 
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        Catch ex As Exception
            Throw New System.ArgumentException(ex.Message, ex)
        End Try
        Throw New System.ArgumentException()
    End Function
End Class
