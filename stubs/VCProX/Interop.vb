' Stand-in for the COM interop assembly of the VCProX component (Interop.VCProX), whose namespace
' BriviNo imports. System.dll holds a Friend type named Interop, so without a public namespace of
' that name the import "Interop.VCProX" fails with "'Interop' is not accessible ... 'Friend'".
' A namespace exists in an assembly only through a public type in it, hence this class.
Namespace Interop.VCProX

    ''' <summary>Names the component whose interop types these are.</summary>
    Public NotInheritable Class InteropAssembly
        Public Const ComponentName As String = "VCProX"

        Private Sub New()
        End Sub
    End Class

End Namespace
