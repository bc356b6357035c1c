''' <summary>
''' Shows a question's figure, scaled to fit. The Question Manager sets picFigure and shows the
''' default instance modelessly.
''' </summary>
Public Class frmFigure

End Class
