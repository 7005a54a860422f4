''' <summary>
''' Checks that text run through mode 1 of each routine comes back unchanged through mode 2, and how
''' ExtraeValoresSerie picks alternate characters.
''' </summary>
Public Class EncriptacionTests
    Private ReadOnly E_Encriptacion As New FuncionesGenerales.Encriptacion

    <Fact>
    Public Sub Encripta_Basico_IdaYVuelta()
        Assert.Equal("DKH=", E_Encriptacion.Encripta_Basico("HOLA", 1))
        Assert.Equal("HOLA", E_Encriptacion.Encripta_Basico("DKH=", 2))
    End Sub

    <Fact>
    Public Sub Encripta_Medio_IdaYVuelta()
        Dim str_Encriptado As String = E_Encriptacion.Encripta_Medio("Hola Mundo", 1)
        ' Ten characters of input become exactly 32 digits, and empty input stays empty.
        Assert.Matches("^[0-9]{32}$", str_Encriptado)
        Assert.Equal("Hola Mundo", E_Encriptacion.Encripta_Medio(str_Encriptado, 2))
        Assert.Equal("", E_Encriptacion.Encripta_Medio("", 1))
    End Sub

    <Fact>
    Public Sub ExtraeValoresSerie_DigitosAlternos()
        ' Odd length keeps positions 1, 3 and 5, even length keeps 2, 4 and 6, so in both cases
        ' the last character is kept.
        Assert.Equal("135", E_Encriptacion.ExtraeValoresSerie("12345"))
        Assert.Equal("246", E_Encriptacion.ExtraeValoresSerie("123456"))
    End Sub
End Class
