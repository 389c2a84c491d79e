''' <summary>
''' Corners of a dormevanPanel that are drawn rounded. Each corner is one bit, so corners combine
''' with Or: TopRight Or BottomLeft Or BottomRight is 14. The other names are the corner sets
''' that designers of earlier versions of the panel wrote; they keep their meaning here.
''' </summary>
<Flags()> _
Public Enum CornerCurveMode
    None = 0
    TopLeft = 1
    TopRight = 2
    BottomLeft = 4
    BottomRight = 8
    All = TopLeft Or TopRight Or BottomLeft Or BottomRight

    ' Square corners.
    enCurveNone = None
    Square = None
    Normal = None
    Standar = None
    ' One corner.
    OnlyTopLeft = TopLeft
    ComplexLeftTop = TopLeft
    ' Two corners.
    TopBoth = TopLeft Or TopRight
    TopLeft_TopRight = TopLeft Or TopRight
    BottomBoth = BottomLeft Or BottomRight
    Bottom = BottomLeft Or BottomRight
    TopRight_BottomLeft = TopRight Or BottomLeft
    ' Three corners.
    TopLeft_TopRight_BottomLeft = TopLeft Or TopRight Or BottomLeft
    BottomRight_TopLeft_TopRight = TopLeft Or TopRight Or BottomRight
    ' Every corner.
    AllCorners = All
    All_Corners = All
    Both = All
    Curve = All
    [True] = All
    RoundBorder = All
    X = All
End Enum
