Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Sets a DataGridView's non-public DoubleBuffered property through reflection, letting callers
''' switch the grid's double-buffered painting on or off.
''' </summary>
Module DGV_DoubleBuffer
    Sub DoubleBuffered(ByVal dgv As DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi.SetValue(dgv, setting, Nothing)
    End Sub
End Module
