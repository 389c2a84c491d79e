' Holds a two-color linear gradient setting (start color, end color, LinearGradientMode) and lets
' a PropertyGrid and the forms designer edit, show and persist it through
' GradiantPropertiesConverter. Each setter stores its value and raises the argument-less
' PropertyChanged event, so a holder can react to edits of single sub-properties. The converter
' turns an instance into text of the form start,end,mode and back again. It also builds an
' InstanceDescriptor naming the three-argument constructor, which designer code uses to recreate
' the object.
Imports System.ComponentModel

''' <summary>
''' The attribute makes TypeDescriptor hand out GradiantPropertiesConverter for this class, and
''' because that converter derives from ExpandableObjectConverter the PropertyGrid shows the three
''' properties as an expandable node.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(GradiantPropertiesConverter))> _
Public Class GradiantProperties
    Public Delegate Sub PropertyChangedEventHandler()
    Public Event PropertyChanged As PropertyChangedEventHandler
    Private __StartColor As Color
    Private __EndColor As Color
    Private __GradiantStyle As Drawing2D.LinearGradientMode

    <Description("Select the starting color for gradiant"), _
    NotifyParentPropertyAttribute(True), _
    Browsable(True)> _
    Public Property StartColor() As Color
        Get
            Return __StartColor
        End Get
        Set(ByVal Value As Color)
            __StartColor = Value
            RaiseEvent PropertyChanged()
        End Set
    End Property
    <Description("Select the end color for gradiant"), _
    Browsable(True), _
    NotifyParentPropertyAttribute(True)> _
    Public Property EndColor() As Color
        Get
            Return __EndColor
        End Get
        Set(ByVal value As Color)
            __EndColor = value
            RaiseEvent PropertyChanged()
        End Set
    End Property
    <Description("Select the gradiant style"), _
    DefaultValue(0), _
    NotifyParentPropertyAttribute(True), _
    Browsable(True)> _
    Public Property GradiantStyle As Drawing2D.LinearGradientMode
        Get
            Return __GradiantStyle
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            __GradiantStyle = value
            RaiseEvent PropertyChanged()
        End Set
    End Property

    ''' <summary>
    ''' This is the only constructor, so every instance needs all three values; ConvertTo looks it
    ''' up by the parameter types Color, Color, LinearGradientMode, and a changed signature makes
    ''' that lookup return Nothing.
    ''' </summary>
    Public Sub New(ByVal Start_Color As Color, ByVal End_Color As Color, ByVal Options As Drawing2D.LinearGradientMode)

        __StartColor = Start_Color
        __EndColor = End_Color
        __GradiantStyle = Options

    End Sub
End Class
Friend Class GradiantPropertiesConverter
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

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim v As String = value
        If IsDBNull(v) = False Then
            ' For "Red,Blue,1" the fields become Color.Red, Color.Blue and mode 1 through the
            ' implicit conversion from Integer. Fewer than three fields, an unknown color or a
            ' non-numeric mode throws straight out of this method, and fields after the third are
            ' ignored.
            Dim s As String() = v.Split(","c)
            Return New GradiantProperties(ColorTranslator.FromHtml(s(0)), ColorTranslator.FromHtml(s(1)), CInt(s(2)))
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType Is GetType(System.ComponentModel.Design.Serialization.InstanceDescriptor) Then
            Dim ctor As System.Reflection.ConstructorInfo = GetType(GradiantProperties).GetConstructor(New Type() {GetType(Color), GetType(Color), GetType(Drawing2D.LinearGradientMode)})
            ' The members are reached by late binding, matched without regard to case, so value
            ' must expose StartColor, EndColor and GradiantStyle at run time.
            Return New System.ComponentModel.Design.Serialization.InstanceDescriptor(ctor, New Object() {value.startcolor, value.endcolor, value.gradiantstyle})
        Else
            Dim c As New Color
            If destinationType Is GetType(String) Then
                ' Red, blue and mode 1 give "Red,Blue,1", the same layout ConvertFrom splits, so
                ' the text round-trips.
                Return String.Format("{0},{1},{2}", ColorTranslator.ToHtml(value.startcolor), ColorTranslator.ToHtml(value.endcolor), CInt(value.gradiantstyle))
            End If
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
