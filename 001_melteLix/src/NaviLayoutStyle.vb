Namespace Global.dormevan.NavigationBar

    ''' <summary>
    ''' What a band's button in a NaviBar shows: its image and its text, the image alone, or the
    ''' text alone.
    ''' </summary>
    Public Enum NaviLayoutStyle
        ImageAndText
        ImageOnly
        TextOnly
    End Enum

End Namespace
