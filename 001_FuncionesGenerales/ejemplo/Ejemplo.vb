' A short example of the library: run it with mono while the host is up (bash run.sh start).
Module Ejemplo
    Sub Main()
        ' FormatoFecha lee sus fechas como dd/mm/aaaa, igual que es-MX.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-MX")

        Dim F_Formato As New Formateo
        Console.WriteLine("FormatoFecha(""20240315"", 5): " & F_Formato.FormatoFecha("20240315", 5))
        Console.WriteLine("FormatoPrecio(""1234.567"", True, 2): " & F_Formato.FormatoPrecio("1234.567", True, 2))

        Dim E_Encriptacion As New Encriptacion
        Dim str_Encriptado As String = E_Encriptacion.Encripta_Medio("Hola Mundo", 1)
        Console.WriteLine("Encripta_Medio(""Hola Mundo"", 1): " & str_Encriptado)
        Console.WriteLine("Encripta_Medio(""" & str_Encriptado & """, 2): " & E_Encriptacion.Encripta_Medio(str_Encriptado, 2))

        Dim E_Datos As New DatosEspecificos
        Console.WriteLine("Extraer_CATALOGO(""DEMO"", ""1"", ""10"", ""2""): " & E_Datos.Extraer_CATALOGO("DEMO", "1", "10", "2"))
    End Sub
End Module
