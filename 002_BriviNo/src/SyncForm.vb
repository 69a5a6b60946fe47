''' <summary>
''' Declares the public class SyncForm, which adds no members in this body.
''' </summary>
Public Class SyncForm

End Class
