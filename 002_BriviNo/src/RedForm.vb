''' <summary>
''' Declares RedForm; this part of the class has no members.
''' </summary>
Public Class RedForm

End Class
