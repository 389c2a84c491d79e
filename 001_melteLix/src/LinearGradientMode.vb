''' <summary>
''' Direction of the gradient a dormevanPanel paints from BackColor to BackColor2. Horizontal,
''' Vertical and BackwardDiagonal hold the numbers of System.Drawing.Drawing2D.LinearGradientMode,
''' so a value converted from one enum to the other keeps its direction. None paints BackColor
''' alone. The other names are those that designers of earlier versions of the panel wrote.
''' </summary>
Public Enum LinearGradientMode
    Horizontal = 0
    Vertical = 1
    BackwardDiagonal = 3
    None = 4

    enHorizontal = Horizontal
    Gradient = Horizontal
    DarkRightToLeft = Horizontal
    tsauercurveV = Vertical
    Normal = None
End Enum
