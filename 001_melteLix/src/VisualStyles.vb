''' <summary>
''' How dormevanCollapsibleSplitter draws the grip in its middle: XP, a row of raised dots; Lines,
''' two grooves along the grip.
''' </summary>
Public Enum VisualStyles
    XP
    Lines
End Enum
