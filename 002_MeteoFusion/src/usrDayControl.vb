''' <summary>
''' One 360x32 row: day link, picture, text, then max and min labels.
''' </summary>
Public Class usrDayControl

End Class
