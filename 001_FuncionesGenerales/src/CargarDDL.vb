Imports System
Imports System.Data
Imports System.Web.UI.WebControls

''' <summary>
''' Binds DropDownList controls from a web-service DataSet or from a DataGrid's columns. Every
''' method fills the control it is given, and the two binding methods also return that same control.
''' </summary>
Public Class CargarDDL
    ''' <summary>
    ''' Shows column 4 and posts column 2 of the first returned table. Columns are picked by
    ''' position, not by name, so a change in the service's column order changes what the list
    ''' shows.
    ''' </summary>
    Public Function CargarCombos_CATALOGOS(ByVal ElementoLLenar As DropDownList, ByVal Esquema As String, ByVal Num_Cia As String, ByVal IndiceCabecero As String, ByVal IndiceDetalle As String) As DropDownList
        Dim ds_Consulta As New DataSet
        Dim E_swTblCATERPD As New swTblCATERPD.swTblCATERPD
        Dim V_Validaciones As New Validaciones
        ds_Consulta = E_swTblCATERPD.SWGetDetalleCatalogos("ERPNET", Esquema, Num_Cia, IndiceCabecero, IndiceDetalle)
        If V_Validaciones.ExisteInfoEnDATASET(ds_Consulta, 0) Then
            With ElementoLLenar
                .DataSource = ds_Consulta.Tables(0)
                .DataTextField = ds_Consulta.Tables(0).Columns(4).ColumnName
                .DataValueField = ds_Consulta.Tables(0).Columns(2).ColumnName
                .DataBind()
            End With
        End If
        ' Runs after DataBind, which replaces the list's items, so the blank entry valued "0" is
        ' always present and follows any bound rows. With no data, DataBind is skipped and items
        ' already in the control stay ahead of it.
        ElementoLLenar.Items.Add(New ListItem(" ", "0"))
        Return ElementoLLenar
    End Function
    Public Function CargarCombos_Personas(ByVal ElementoLLenar As DropDownList, ByVal Esquema As String, ByVal Num_Cia As String, ByVal TipoObjetoPersona As String, ByVal NumeroObjetoPersona As String, ByVal InstanciaObjetoPersona As String) As DropDownList
        Dim E_swTblCLASE_PERSONAS As New swTblCLASE_PERSONAS.swTblCLASE_PERSONAS
        Dim ds_PersonasInfo As New DataSet
        Dim V_Validaciones As New Validaciones

        ds_PersonasInfo = E_swTblCLASE_PERSONAS.SWget_Clase_Personas("ERPNET", Esquema, Num_Cia, TipoObjetoPersona, NumeroObjetoPersona, InstanciaObjetoPersona)
        If V_Validaciones.ExisteInfoEnDATASET(ds_PersonasInfo, 0) Then
            Dim int_Contador As Integer
            ' Adds a string column to the fetched table so DataTextField has one field holding the
            ' combined name.
            ds_PersonasInfo.Tables(0).Columns.Add("NOMBRE_PERSONA", GetType(String))
            For int_Contador = 0 To ds_PersonasInfo.Tables(0).Rows.Count - 1
                ' Joins APELLIDO_PATERNO, APELLIDO_MATERNO and NOMBRE with single spaces. Trim
                ' removes only the outer spaces, so "A", "", "B" gives "A  B" with two inner
                ' spaces.
                ds_PersonasInfo.Tables(0).Rows(int_Contador)("NOMBRE_PERSONA") = Trim(ds_PersonasInfo.Tables(0).Rows(int_Contador)("APELLIDO_PATERNO") + " " + ds_PersonasInfo.Tables(0).Rows(int_Contador)("APELLIDO_MATERNO") + " " + ds_PersonasInfo.Tables(0).Rows(int_Contador)("NOMBRE"))
            Next
            With ElementoLLenar
                .DataSource = ds_PersonasInfo.Tables(0)
                .DataTextField = "NOMBRE_PERSONA"
                .DataValueField = "INSTANCIA_OBJETO_PERSONAS"
                .DataBind()
                .Items.Add(New ListItem(" ", "0"))
            End With
        Else
            ElementoLLenar.Items.Add(New ListItem(" ", "0"))
        End If
        Return ElementoLLenar
    End Function
    Public Sub LlenarDDLParaBuscar(ByVal ddl_General As DropDownList, ByVal Dg_General As DataGrid)
        Dim i As Integer
        Dim str_Todos As String
        str_Todos = "--Todos--"
        ' Clearing first keeps repeated calls from piling up duplicate entries.
        ddl_General.Items.Clear()
        ddl_General.Items.Add(New ListItem(str_Todos, str_Todos))
        For i = 0 To Dg_General.Columns.Count - 1
            If Dg_General.Columns(i).Visible Then
                If Dg_General.Columns(i).HeaderText <> "" Then
                    ddl_General.Items.Add(New ListItem(Dg_General.Columns(i).HeaderText, Dg_General.Columns(i).SortExpression))
                End If
            End If
        Next
    End Sub
End Class
