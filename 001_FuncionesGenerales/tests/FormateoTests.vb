''' <summary>
''' Pins down the output of the Formateo routines and of ConvierteNumeroASTexto with exact expected
''' strings, including the fallback texts returned for bad input. Dates go in as aaaammdd, and the
''' culture is fixed before each test because FormatoFecha and Formato_Fecha_BaseDatos read dates in
''' dd/mm/aaaa form.
''' </summary>
Public Class FormateoTests
    Private ReadOnly F_Formato As New FuncionesGenerales.Formateo

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor sets the thread culture
    ''' before every test runs.
    ''' </summary>
    Public Sub New()
        ' FormatoFecha lee la fecha como dd/mm/aaaa, igual que es-MX.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-MX")
    End Sub

    <Fact>
    Public Sub FormatoHora_ConYSinSegundos()
        Assert.Equal("12:30", F_Formato.FormatoHora("1230", False))
        Assert.Equal("12:30:45", F_Formato.FormatoHora("123045", True))
        ' A three-digit time, or a four-digit one when seconds are requested, gives "-" rather
        ' than a partial time.
        Assert.Equal("-", F_Formato.FormatoHora("123", False))
        Assert.Equal("-", F_Formato.FormatoHora("1230", True))
    End Sub

    <Fact>
    Public Sub FormatoFecha_CincoFormatos()
        Assert.Equal("15/03/2024", F_Formato.FormatoFecha("20240315", 1))
        Assert.Equal("15/Marzo/2024", F_Formato.FormatoFecha("20240315", 2))
        Assert.Equal("Viernes, 15/Marzo/2024", F_Formato.FormatoFecha("20240315", 3))
        ' Format 4 keeps the day and year as digits, while format 5 spells both in words through
        ' the number speller: 15 as "quince" and 2024 as "dos mil veinticuatro".
        Assert.Equal("a los 15 días del Marzo de 2024", F_Formato.FormatoFecha("20240315", 4))
        Assert.Equal("a los quince días de Marzo de dos mil veinticuatro", F_Formato.FormatoFecha("20240315", 5))
    End Sub

    <Fact>
    Public Sub FormatoFecha_CadenaCortaYFormatoFueraDeRango()
        Assert.Equal("Fecha Erronea", F_Formato.FormatoFecha("202403", 1))
        Assert.Equal("Opción incorrecta", F_Formato.FormatoFecha("20240315", 6))
    End Sub

    <Fact>
    Public Sub ConvierteNumeroASTexto_Palabras()
        Dim E_FuncionesEspecificas As New FuncionesGenerales.FuncionesEspecificas
        ' The cases reach each branch of the speller: under 30, tens with and without units,
        ' exactly 100, hundreds, a single thousand and several thousands.
        Dim Casos As New Dictionary(Of Long, String) From {
            {1, "uno"}, {15, "quince"}, {21, "veintiuno"}, {31, "treinta y uno"}, {40, "cuarenta"}, {100, "cien"},
            {101, "ciento uno"}, {1999, "mil novecientos noventa y nueve"}, {2000, "dos mil"}, {2024, "dos mil veinticuatro"}}
        For Each Caso In Casos
            Assert.Equal(Caso.Value, E_FuncionesEspecificas.ConvierteNumeroASTexto(Caso.Key))
        Next
    End Sub

    <Fact>
    Public Sub FormatoPrecio_DecimalesYComas()
        ' Extra decimals are cut rather than rounded (.567 becomes .56). A larger limit keeps only
        ' the digits present, an integer gains ".00", a comma is read as the decimal point, and
        ' False drops the fraction.
        Assert.Equal("$ 1,234.56", F_Formato.FormatoPrecio("1234.567", True, 2))
        Assert.Equal("$ 1,234.567", F_Formato.FormatoPrecio("1234.567", True, 5))
        Assert.Equal("$ 1,234,567.00", F_Formato.FormatoPrecio("1234567", True, 2))
        Assert.Equal("$ 123,456.5", F_Formato.FormatoPrecio("123456,5", True, 2))
        Assert.Equal("$ 123,456", F_Formato.FormatoPrecio("123456.5", False, 2))
    End Sub

    <Fact>
    Public Sub Cadena_to_Deletreo_DigitosEnLetras()
        ' Every character but the hyphen becomes an item, with letters upper-cased and digits
        ' spelled out, and the items are joined by hyphens.
        Assert.Equal("A-B-UNO-CERO", F_Formato.Cadena_to_Deletreo("ab-10"))
    End Sub

    <Fact>
    Public Sub Formato_Fecha_BaseDatos_AAAAMMDD()
        Assert.Equal("20240315", F_Formato.Formato_Fecha_BaseDatos("15/03/2024"))
        Assert.Equal("Fecha Incorrecta", F_Formato.Formato_Fecha_BaseDatos(""))
    End Sub

    <Fact>
    Public Sub Cadena_a_FormatoTitulo_PrimeraLetraMayuscula()
        Assert.Equal("Hola Mundo Cruel", F_Formato.Cadena_a_FormatoTitulo("hOLA MUNDO cruel"))
        Assert.Equal("", F_Formato.Cadena_a_FormatoTitulo(""))
    End Sub

    <Fact>
    Public Sub Rellena_Cadena_TextoYHTML()
        ' Padding goes on the right up to the length, each space becomes &nbsp; in HTML mode, and
        ' a longer string is returned without truncation.
        Assert.Equal("ab***", F_Formato.Rellena_Cadena("ab", 5, False, "*"))
        Assert.Equal("ab&nbsp;&nbsp;&nbsp;", F_Formato.Rellena_Cadena("ab", 5, True, " "))
        Assert.Equal("abcdef", F_Formato.Rellena_Cadena("abcdef", 5, False, "*"))
    End Sub

    <Fact>
    Public Sub Formatea_FichaHistorica_SaltosYArrobas()
        ' A lone "@" becomes a space, and a line feed becomes <br> or disappears depending on the
        ' flag; "@@|" comes back as "@ ".
        Assert.Equal("ab c<br>de", F_Formato.Formatea_FichaHistorica("ab@c" & vbLf & "de", True))
        Assert.Equal("ab cde", F_Formato.Formatea_FichaHistorica("ab@c" & vbLf & "de", False))
        Assert.Equal("ab@ ", F_Formato.Formatea_FichaHistorica("ab@@|", True))
        Assert.Equal("ab@ cd", F_Formato.Formatea_FichaHistorica("ab@@|cd", True))
    End Sub

    <Fact>
    Public Sub Formatea_FichaHistorica_UnoOCeroCaracteresAlFinal()
        Assert.Equal("a", F_Formato.Formatea_FichaHistorica("a", True))
        Assert.Equal("ab@ c", F_Formato.Formatea_FichaHistorica("ab@@|c", True))
        Assert.True(String.IsNullOrEmpty(F_Formato.Formatea_FichaHistorica("", True)))
    End Sub
End Class
