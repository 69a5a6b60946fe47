' Stand-in for setting the system clock through Microsoft.VisualBasic.DateAndTime's TimeOfDay and
' Today setters, which the client and the server use to apply the server's, NTP or DCF time and
' which throw PlatformNotSupportedException under Mono. This machine is shared, so its clock is
' left as it is: the setters only state the value they were given on standard output. The getters
' return the real clock, as DateAndTime's do.
' This module is in the global namespace. VB looks a simple name up in the code's own namespace and
' the namespaces containing it before the project-level imports, so these members are chosen over
' DateAndTime's wherever the client or the server writes TimeOfDay or Today.
Public Module Clock

    Public Property TimeOfDay As Date
        Get
            Return Microsoft.VisualBasic.DateAndTime.TimeOfDay
        End Get
        Set(ByVal value As Date)
            System.Console.WriteLine("Clock: time set to " & value.ToString("HH:mm:ss") & " (machine clock left as it is)")
        End Set
    End Property

    Public Property Today As Date
        Get
            Return Microsoft.VisualBasic.DateAndTime.Today
        End Get
        Set(ByVal value As Date)
            System.Console.WriteLine("Clock: date set to " & value.ToString("dd-MM-yyyy") & " (machine clock left as it is)")
        End Set
    End Property

End Module
