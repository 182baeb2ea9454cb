Module mdlGlobals
    'No RePaint Global
    'This allows the ThumbNail Library to know wether the NoRePaint sub was called
    Public NoRepaint As Boolean = False
End Module
