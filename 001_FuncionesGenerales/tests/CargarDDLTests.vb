Public Class CargarDDLTests
    <Fact>
    Public Sub LlenarDDLParaBuscar_SoloColumnasVisiblesConEncabezado()
        Dim Dg_General As New DataGrid
        Dim ddl_General As New DropDownList
        Dim Columnas() As BoundColumn = {New BoundColumn, New BoundColumn, New BoundColumn}
        Columnas(0).HeaderText = "Nombre" : Columnas(0).SortExpression = "NOMBRE"
        Columnas(1).HeaderText = "Oculta" : Columnas(1).SortExpression = "OCULTA" : Columnas(1).Visible = False
        Columnas(2).SortExpression = "SIN_TITULO"
        For Each Columna In Columnas
            Dg_General.Columns.Add(Columna)
        Next
        ddl_General.Items.Add("viejo")

        Dim E_CargarDDL As New FuncionesGenerales.CargarDDL
        E_CargarDDL.LlenarDDLParaBuscar(ddl_General, Dg_General)

        ' The stale "viejo" item, the hidden column and the headerless column all leave no item,
        ' so two remain.
        Assert.Equal(2, ddl_General.Items.Count)
        Assert.Equal("--Todos--", ddl_General.Items(0).Value)
        Assert.Equal("Nombre", ddl_General.Items(1).Text)
        Assert.Equal("NOMBRE", ddl_General.Items(1).Value)
    End Sub
End Class
