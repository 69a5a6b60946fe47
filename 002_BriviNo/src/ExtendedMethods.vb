' Adds a DoubleBuffered extension to DataGridView that sets the grid's non-public DoubleBuffered
' property through reflection.
Imports System.Windows.Forms
Imports System.Reflection

Module ExtendedMethods
<Runtime.CompilerServices.Extension()>
Public Sub DoubleBuffered(dgv As DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi.SetValue(dgv, setting, Nothing)
    End Sub
End Module
