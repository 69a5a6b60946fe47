' The server's YearCalender form: it is the client's year calendar
' (BriviNo.YearCalender); this class only gives the server the form's default instance.
Public Class YearCalender
    Inherits BriviNo.YearCalender
End Class
