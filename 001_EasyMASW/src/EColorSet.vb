''' <summary>
''' Colour sets of the spectrum map. Rainbow to GreenPurpleYellow are the palette indexes of
''' ControlDrawSpettri.PaletteFromIndex (SetColorSet stores the button index + 1). Custom is the
''' user's own low and high colours of ClassColori, which the map uses for
''' COLORE_ADEGUAMENTO_AUTOMATICO: the two names stand for the same set.
''' </summary>
Public Enum EColorSet
    Custom = 0
    Rainbow = 1
    RevRainbow = 2
    BlackWhite = 3
    WhiteBlack = 4
    GreenBlue = 5
    RedWhite = 6
    BluePink = 7
    BlueWhiteRed = 8
    BlackRedYellow = 9
    GreenPurpleYellow = 10
    COLORE_ADEGUAMENTO_AUTOMATICO = Custom
End Enum
