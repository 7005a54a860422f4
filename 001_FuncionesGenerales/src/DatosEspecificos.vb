''' <summary>
''' Resolves single display strings through two lookup services, each called with the fixed first
''' argument "ERPNET" plus the caller's schema, company key and lookup keys. Both methods read only
''' the first row of table 0 and select columns by position: Extraer_Persona joins columns 4, 5 and
''' 6 with single spaces and trims the ends, and Extraer_CATALOGO returns column 4 as text. When
''' Validaciones.ExisteInfoEnDATASET reports no data in table 0 they return "--". Any exception is
''' caught and its message returned as the result, so failures reach callers as ordinary strings.
''' </summary>
Public Class DatosEspecificos
    Public Function Extraer_Persona(ByVal str_Esquema As String, ByVal str_NoComp As String, ByVal str_TipoObjetoPersona As String, ByVal str_NumeroObjetoPersona As String, ByVal str_InstanciaPersona As String) As String
        Dim str_ResultadoPersona As String
        Dim ds_Info As New DataSet
        Dim V_Validaciones As New Validaciones
        Dim E_swTblCLASE_PERSONAS As New swTblCLASE_PERSONAS.swTblCLASE_PERSONAS
        Try
            ds_Info = E_swTblCLASE_PERSONAS.SWget_Clase_Personas("ERPNET", str_Esquema, _
                                                                str_NoComp, str_TipoObjetoPersona, _
                                                                str_NumeroObjetoPersona, str_InstanciaPersona)
            If V_Validaciones.ExisteInfoEnDATASET(ds_Info, 0) = True Then
                str_ResultadoPersona = ds_Info.Tables(0).Rows(0)(4)
                str_ResultadoPersona = str_ResultadoPersona & " " & ds_Info.Tables(0).Rows(0)(5)
                str_ResultadoPersona = str_ResultadoPersona & " " & ds_Info.Tables(0).Rows(0)(6)
                str_ResultadoPersona = Trim(str_ResultadoPersona)
            Else
                str_ResultadoPersona = "--"
            End If
            Return str_ResultadoPersona
        Catch exc As Exception
            Return exc.Message
        End Try


    End Function
    Public Function Extraer_CATALOGO(ByVal str_Esquema As String, ByVal str_Num_Cia As String, ByVal str_IndiceCabecero As String, ByVal str_IndiceDetalle As String) As String
        Dim ds_Consulta As New DataSet
        Dim E_swTblCATERPD As New swTblCATERPD.swTblCATERPD
        Dim V_Validaciones As New Validaciones
        Try
            ds_Consulta = E_swTblCATERPD.SWGetDetalleCatalogos("ERPNET", str_Esquema, str_Num_Cia, str_IndiceCabecero, str_IndiceDetalle)
            If V_Validaciones.ExisteInfoEnDATASET(ds_Consulta, 0) Then
                Return ds_Consulta.Tables(0).Rows(0)(4).ToString()
            Else
                Return "--"
            End If
        Catch exc As Exception
            Return exc.Message
        End Try
    End Function

End Class
