''' <summary>
''' Reports whether a DataSet has a table at the given index with rows; a null DataSet or a missing
''' table gives False.
''' </summary>
Public Class Validaciones
    Public Function ExisteInfoEnDATASET(ByVal ds_Datos As DataSet, ByVal int_Indice As Integer) As Boolean
        If ds_Datos Is Nothing OrElse ds_Datos.Tables.Count <= int_Indice Then
            Return False
        End If
        Return ds_Datos.Tables(int_Indice).Rows.Count > 0
    End Function
End Class
