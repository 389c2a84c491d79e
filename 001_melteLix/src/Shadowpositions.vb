''' <summary>
''' Corner of a shape towards which its shadow falls. BottomRight is 0, the default that
''' ShadowProperties.ShadowPostion declares.
''' </summary>
Public Enum Shadowpositions
    BottomRight = 0
    BottomLeft = 1
    TopRight = 2
    TopLeft = 3
End Enum
