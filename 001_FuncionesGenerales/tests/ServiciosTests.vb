' Needs the host running (bash run.sh test starts it): the library's proxies call the stand-in
' services at http://localhost/SIA_NET. Seed data: stubs/SIA_NET/App_Data/datos.xml.
' Tests that write use keys of their own (headers 5x, persons número 90x).
Public Class ServiciosTests
    ''' <summary>
    ''' The library helpers and the two service proxies are built once per test instance and reused
    ''' by every call within a test.
    ''' </summary>
    Private ReadOnly E_CargarDDL As New FuncionesGenerales.CargarDDL
    Private ReadOnly E_Datos As New FuncionesGenerales.DatosEspecificos
    Private ReadOnly E_Catalogos As New FuncionesGenerales.swTblCATERPD.swTblCATERPD
    Private ReadOnly E_Personas As New FuncionesGenerales.swTblCLASE_PERSONAS.swTblCLASE_PERSONAS

    ''' <summary>
    ''' Inserts a person under keys DEMO, "1" and "79" with fixed surnames and values, varying only
    ''' the número and the first name. It returns the service's answer, which later tests treat as
    ''' the new instance number.
    ''' </summary>
    Private Function InsertaPersona(ByVal str_Numero As String, ByVal str_Nombre As String) As String
        Return E_Personas.SWset_Insert_Clase_Personas("ERPNET", "DEMO", "1", "79", str_Numero, "Ruiz", "Mora", str_Nombre, "1", "1", "20000101", "", "", "", "1", "", "1", "PRUEBAS")
    End Function

    <Fact>
    Public Sub CargarCombos_CATALOGOS_DetallesYBlanco()
        ' Catalog 10 yields its three descriptions with their indexes as values, followed by a
        ' blank " " item whose value is the "0" passed last; an unknown catalog 99 yields only
        ' that blank item.
        Dim ddl As DropDownList = E_CargarDDL.CargarCombos_CATALOGOS(New DropDownList, "DEMO", "1", "10", "0")
        Assert.Equal({"Ingeniero", "Contador", "Abogado", " "}, ddl.Items.Cast(Of ListItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal({"1", "2", "3", "0"}, ddl.Items.Cast(Of ListItem).Select(Function(i) i.Value).ToArray())
        ddl = E_CargarDDL.CargarCombos_CATALOGOS(New DropDownList, "DEMO", "1", "99", "0")
        Assert.Equal("0", ddl.Items.Cast(Of ListItem).Single().Value)
    End Sub

    <Fact>
    Public Sub CargarCombos_Personas_NombresYBlanco()
        ' Names come out as both surnames, then the first name, with the instance as the value;
        ' key "3" in place of "1" finds nobody and leaves only the blank item.
        Dim ddl As DropDownList = E_CargarDDL.CargarCombos_Personas(New DropDownList, "DEMO", "1", "79", "18", "0")
        Assert.Equal({"García López Juan", "Hernández Ruiz María", "Martínez Soto Pedro", " "}, ddl.Items.Cast(Of ListItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal({"4", "5", "7", "0"}, ddl.Items.Cast(Of ListItem).Select(Function(i) i.Value).ToArray())
        ddl = E_CargarDDL.CargarCombos_Personas(New DropDownList, "DEMO", "3", "79", "18", "0")
        Assert.Equal("0", ddl.Items.Cast(Of ListItem).Single().Value)
    End Sub

    <Fact>
    Public Sub Extraer_CATALOGO_DescripcionOGuiones()
        ' The first key separates data sets: index 1 of catalog 10 differs between DEMO and
        ' PRUEBA, and a key with no row gives "--".
        Assert.Equal("Contador", E_Datos.Extraer_CATALOGO("DEMO", "1", "10", "2"))
        Assert.Equal("Arquitecto", E_Datos.Extraer_CATALOGO("PRUEBA", "1", "10", "1"))
        Assert.Equal("--", E_Datos.Extraer_CATALOGO("PRUEBA", "1", "10", "2"))
    End Sub

    <Fact>
    Public Sub Extraer_Persona_NombreOGuiones()
        ' Both the first and second keys select different rows for the same instance 4; instance 5
        ' under PRUEBA has no row and gives "--".
        Assert.Equal("García López Juan", E_Datos.Extraer_Persona("DEMO", "1", "79", "18", "4"))
        Assert.Equal("Pérez Díaz Luis", E_Datos.Extraer_Persona("DEMO", "2", "79", "18", "4"))
        Assert.Equal("Torres Vega Ana", E_Datos.Extraer_Persona("PRUEBA", "1", "79", "18", "4"))
        Assert.Equal("--", E_Datos.Extraer_Persona("PRUEBA", "1", "79", "18", "5"))
    End Sub

    <Fact>
    Public Sub Catalogo_InsertaConSiguienteIndice()
        ' Header 51 belongs to this test alone. Because earlier runs leave rows behind, only the
        ' step of one between two inserts is checked, never an absolute index. The Integer and
        ' String targets both take the returned value by implicit conversion.
        Dim int_Primero As Integer = E_Catalogos.SWsetInsert_CATERPD("ERPNET", "DEMO", "1", "51", "A", "Alfa", "PRUEBAS")
        Dim str_Segundo As String = E_Catalogos.SWsetInsert_CATERPD("ERPNET", "DEMO", "1", "51", "B", "Beta", "PRUEBAS")
        Assert.Equal(CStr(int_Primero + 1), str_Segundo)
        Assert.Equal("Beta", E_Datos.Extraer_CATALOGO("DEMO", "1", "51", str_Segundo))
    End Sub

    <Fact>
    Public Sub Catalogo_Actualiza()
        Dim str_Indice As String = E_Catalogos.SWsetInsert_CATERPD("ERPNET", "DEMO", "1", "52", "A", "Alfa", "PRUEBAS")
        ' An update answers "1" when the index exists; here index "9" is answered with "0".
        Assert.Equal("1", E_Catalogos.SWSetUpdateClass_CATERPD("ERPNET", "DEMO", "1", "52", str_Indice, "G", "Gama", "PRUEBAS"))
        Assert.Equal("Gama", E_Datos.Extraer_CATALOGO("DEMO", "1", "52", str_Indice))
        Assert.Equal("0", E_Catalogos.SWSetUpdateClass_CATERPD("ERPNET", "DEMO", "1", "52", "9", "G", "Gama", "PRUEBAS"))
    End Sub

    <Fact>
    Public Sub Catalogo_BorraLosDetallesDelDataSet()
        Dim str_Primero As String = E_Catalogos.SWsetInsert_CATERPD("ERPNET", "DEMO", "1", "53", "A", "Alfa", "PRUEBAS")
        Dim str_Segundo As String = E_Catalogos.SWsetInsert_CATERPD("ERPNET", "DEMO", "1", "53", "B", "Beta", "PRUEBAS")
        ' The delete removes the rows carried in the DataSet passed to it, so fetching only the
        ' first index deletes that detail and leaves the second one readable.
        Dim ds As DataSet = E_Catalogos.SWGetDetalleCatalogos("ERPNET", "DEMO", "1", "53", str_Primero)
        Assert.Equal("1", E_Catalogos.SWSetDeleteClass_CATERPD("ERPNET", "DEMO", "1", "53", "PRUEBAS", ds))
        Assert.Equal("--", E_Datos.Extraer_CATALOGO("DEMO", "1", "53", str_Primero))
        Assert.Equal("Beta", E_Datos.Extraer_CATALOGO("DEMO", "1", "53", str_Segundo))
    End Sub

    <Fact>
    Public Sub Personas_InsertaConSiguienteInstancia()
        ' Persons with número 901 follow the same next-number rule as catalog details.
        Dim int_Primera As Integer = InsertaPersona("901", "Eva")
        Dim str_Segunda As String = InsertaPersona("901", "Rosa")
        Assert.Equal(CStr(int_Primera + 1), str_Segunda)
        Assert.Equal("Ruiz Mora Rosa", E_Datos.Extraer_Persona("DEMO", "1", "79", "901", str_Segunda))
    End Sub

    <Fact>
    Public Sub Personas_Actualiza()
        Dim str_Instancia As String = InsertaPersona("902", "Eva")
        ' A successful person update answers "1", and the rebuilt name shows the new surnames.
        Assert.Equal("1", E_Personas.SWset_Update_Clase_Personas("ERPNET", "DEMO", "1", "79", "902", str_Instancia, "Soto", "Paz", "Eva", "2", "2", "20000101", "", "", "", "2", "", "2", "PRUEBAS"))
        Assert.Equal("Soto Paz Eva", E_Datos.Extraer_Persona("DEMO", "1", "79", "902", str_Instancia))
    End Sub

    <Fact>
    Public Sub Personas_BorraLasInstanciasDelDataSet()
        Dim str_Primera As String = InsertaPersona("903", "Eva")
        Dim str_Segunda As String = InsertaPersona("903", "Rosa")
        Dim ds As DataSet = E_Personas.SWget_Clase_Personas("ERPNET", "DEMO", "1", "79", "903", str_Segunda)
        ' Unlike the catalog delete, this result is compared with the Integer 1; only the fetched
        ' second instance disappears.
        Assert.Equal(1, E_Personas.SWset_Delete_Clase_Personas("ERPNET", "DEMO", "1", "79", "903", "PRUEBAS", ds))
        Assert.Equal("--", E_Datos.Extraer_Persona("DEMO", "1", "79", "903", str_Segunda))
        Assert.Equal("Ruiz Mora Eva", E_Datos.Extraer_Persona("DEMO", "1", "79", "903", str_Primera))
    End Sub

    <Fact>
    Public Sub Join_DescripcionesDelCatalogoYFiltroPorTipo()
        ' An empty fourth key with instance 4 returns a single row whose DESC_ columns hold
        ' descriptions looked up in catalogs 10 to 13; key "2" with instance "0" narrows the
        ' result to Pedro's row alone.
        Dim ds As DataSet = E_Personas.SWget_Join_Clasepers_Y_CaterpD("ERPNET", "DEMO", "1", "", "10", "11", "12", "13", "79", "18", "4")
        Dim fila As DataRow = ds.Tables(0).Rows.Cast(Of DataRow).Single()
        Assert.Equal("Ingeniero", fila("DESC_ACTIVIDAD"))
        Assert.Equal("Casado", fila("DESC_ESTADO_CIVIL"))
        Assert.Equal("Separación de bienes", fila("DESC_REGIMEN_EST_CIVIL"))
        Assert.Equal("Persona física", fila("DESC_TIPO_PERSONA"))
        ds = E_Personas.SWget_Join_Clasepers_Y_CaterpD("ERPNET", "DEMO", "1", "2", "10", "11", "12", "13", "79", "18", "0")
        Assert.Equal("Pedro", ds.Tables(0).Rows.Cast(Of DataRow).Single()("NOMBRE"))
    End Sub

    <Fact>
    Public Sub BeginEnd_ConsultaDeCatalogos()
        ' The Begin/End pair runs the query with no callback or state, and End waits for it to
        ' finish; the returned table ends with a DsCancelado column, which is "1" on the first row
        ' of catalog 11.
        Dim ds As DataSet = E_Catalogos.EndSWGetDetalleCatalogos(E_Catalogos.BeginSWGetDetalleCatalogos("ERPNET", "DEMO", "1", "11", "", Nothing, Nothing))
        Dim tabla As DataTable = ds.Tables(0)
        Assert.Equal(2, tabla.Rows.Count)
        Assert.Equal("DsCancelado", tabla.Columns(tabla.Columns.Count - 1).ColumnName)
        Assert.Equal("1", tabla.Rows(0)("DsCancelado"))
    End Sub
End Class
