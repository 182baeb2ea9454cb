Public Class Settings
    'This allows the ThumbNail Library to know wether the NoRePaint sub was called
    Public Sub NoRePaint(ByVal DrawState As Boolean)
        mdlGlobals.NoRepaint = DrawState
    End Sub
End Class
