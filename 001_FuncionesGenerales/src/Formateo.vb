Imports System

''' <summary>
''' Turns compact stored strings into display text: times, dates, prices, spelled characters, title
''' case, padding and marked history text. It also rearranges a 10-character day-first date into a
''' compact form. Methods keep no state, and several report bad input as a fixed message string
''' rather than throwing.
''' </summary>
Public Class Formateo
    ''' <summary>
    ''' Reads positions 1-2 as hours, 3-4 as minutes and 5-6 as seconds without checking that they
    ''' are digits. "093015" gives "09:30" or "09:30:15", and characters past the sixth are ignored.
    ''' </summary>
    Public Function FormatoHora(ByVal str_Hora As String, ByVal bl_SiSegundos As Boolean) As String
        Try
            Dim str_Minutos As String
            Dim str_Segundos As String
            Dim str_Horas As String
            ' Length is checked twice: under 4 characters always fails, while 4 or 5 characters
            ' fail only when seconds are requested. A Nothing input raises inside the Try and
            ' yields "Hora Erronea".
            If str_Hora.Length < 4 Then
                'Opcion no permitida
                Return "-"
            End If
            str_Horas = Mid(str_Hora, 1, 2)
            str_Minutos = Mid(str_Hora, 3, 2)
            If bl_SiSegundos = False Then
                Return str_Horas & ":" & str_Minutos
            End If
            If str_Hora.Length < 6 Then
                'opcion no permitida
                Return "-"
            End If
            str_Segundos = Mid(str_Hora, 5, 2)
            Return str_Horas & ":" & str_Minutos & ":" & str_Segundos
        Catch exc As Exception
            Return "Hora Erronea"
        End Try
    End Function
    ''' <summary>
    ''' Expects the year in characters 1-4, the month in 5-6 and the day in 7-8; extra characters
    ''' are ignored.
    ''' </summary>
    Public Function FormatoFecha(ByVal str_Fecha As String, ByVal int_TipoFormato As Integer) As String
        Dim E_FuncionesEspecificas As New FuncionesEspecificas
        Try
            Dim str_Dia, str_Mes, str_Ano As String
            Dim str_MesTexto, str_DiaTexto As String
            Dim str_Fecha_Formateada As String
            If str_Fecha.Length < 8 Then
                Return "Fecha Erronea"
            End If
            str_Dia = Mid(str_Fecha, 7, 2)
            str_Mes = Mid(str_Fecha, 5, 2)
            str_Ano = Mid(str_Fecha, 1, 4)
            ' A month outside "01" to "12" leaves the month name Nothing, which concatenates as
            ' empty text in formats 2 to 5.
            Select Case str_Mes
                Case "01"
                    str_MesTexto = "Enero"
                Case "02"
                    str_MesTexto = "Febrero"
                Case "03"
                    str_MesTexto = "Marzo"
                Case "04"
                    str_MesTexto = "Abril"
                Case "05"
                    str_MesTexto = "Mayo"
                Case "06"
                    str_MesTexto = "Junio"
                Case "07"
                    str_MesTexto = "Julio"
                Case "08"
                    str_MesTexto = "Agosto"
                Case "09"
                    str_MesTexto = "Septiembre"
                Case "10"
                    str_MesTexto = "Octubre"
                Case "11"
                    str_MesTexto = "Noviembre"
                Case "12"
                    str_MesTexto = "Diciembre"
            End Select
            ' Weekday converts the day-first string under the current culture and runs for every
            ' format. An input that does not convert therefore returns "Fecha Erronea" even for
            ' format 1, which needs no weekday.
            Select Case Weekday(str_Dia & "/" & str_Mes & "/" & str_Ano)
                Case 1
                    str_DiaTexto = "Domingo"
                Case 2
                    str_DiaTexto = "Lunes"
                Case 3
                    str_DiaTexto = "Martes"
                Case 4
                    str_DiaTexto = "Miercoles"
                Case 5
                    str_DiaTexto = "Jueves"
                Case 6
                    str_DiaTexto = "Viernes"
                Case 7
                    str_DiaTexto = "Sabado"
            End Select
            Select Case int_TipoFormato
                Case 1
                    '!dd/mm/aaaa
                    str_Fecha_Formateada = str_Dia & "/" & str_Mes & "/" & str_Ano
                Case 2
                    '!dd/Mesletras/aaaa
                    str_Fecha_Formateada = str_Dia & "/" & str_MesTexto & "/" & str_Ano
                Case 3
                    '!DiaTexto, dd/Mesletras/aaaa
                    str_Fecha_Formateada = str_DiaTexto & ", " & str_Dia & "/" & str_MesTexto & "/" & str_Ano
                Case 4
                    '!a los dd dias del mesletras de aaaa
                    str_Fecha_Formateada = "a los " & str_Dia & " días del " & str_MesTexto & " de " & str_Ano
                ' Spells day and year through FuncionesEspecificas.ConvierteNumeroASTexto. Val
                ' drops leading zeros first, so day "05" is passed as 5.
                Case 5
                    'a los ddletras dias de mesletras de aaaaletras
                    str_Fecha_Formateada = "a los " & E_FuncionesEspecificas.ConvierteNumeroASTexto(Val(str_Dia)) & " días de " & str_MesTexto & " de " & E_FuncionesEspecificas.ConvierteNumeroASTexto(Val(str_Ano))
                ' Unknown format numbers return a message string instead of raising.
                Case Else
                    str_Fecha_Formateada = "Opción incorrecta"
            End Select
            Return str_Fecha_Formateada
        Catch exc As Exception
            Return "Fecha Erronea"
        End Try
    End Function
    ''' <summary>
    ''' Groups the integer part in threes with commas and prefixes "$ ". With decimals on and 2
    ''' digits, "1234567.891" gives "$ 1,234,567.89", cutting the extra decimals rather than
    ''' rounding.
    ''' </summary>
    Public Function FormatoPrecio(ByVal str_Precio As String, ByVal bl_Decimal As Boolean, ByVal int_Digitos As Integer) As String
        Try
            Dim int_NumOficialDigitos As Integer ' Guarda el numero de digitos que existen en la cantidad
            Dim int_NumeroDeComas As Integer
            Dim int_NumeroPictograma_al_inicio As Integer
            Dim i As Integer
            Dim str_FormatoPrecio As String
            Dim int_Pos_PrimeraComa As Integer
            Dim Arreglo_Cadena_Principal() As String
            Dim Arreglo_Comas() As String
            ' A comma found after the first position is taken as the decimal separator, so
            ' "1234,5" splits into "1234" and "5"; otherwise the split is on the point.
            int_Pos_PrimeraComa = str_Precio.IndexOf(",")
            'Reviso si existen puntos que representan los valores decimales y los separo
            If int_Pos_PrimeraComa > 0 Then
                Arreglo_Cadena_Principal = str_Precio.Split(",")
            Else
                Arreglo_Cadena_Principal = str_Precio.Split(".")
            End If

            str_Precio = Arreglo_Cadena_Principal(0)

            int_NumOficialDigitos = str_Precio.Length

            ' Seven digits give 2 commas and 1 leading digit, so the groups are "1", "234" and
            ' "567". The leading group's length is the digit count modulo 3.
            int_NumeroDeComas = Math.Floor(int_NumOficialDigitos / 3)
            ReDim Arreglo_Comas(int_NumeroDeComas)
            int_NumeroPictograma_al_inicio = int_NumOficialDigitos - (int_NumeroDeComas * 3)
            If int_NumeroDeComas > 0 Then
                For i = 0 To int_NumeroDeComas
                    If i = 0 Then
                        ' When the digit count is a multiple of 3, this first group is empty and
                        ' leaves a leading comma. TrimStart removes it afterwards, so "123456"
                        ' becomes "123,456".
                        Arreglo_Comas(i) = str_Precio.Substring(0, int_NumeroPictograma_al_inicio)
                    Else
                        Arreglo_Comas(i) = str_Precio.Substring(int_NumeroPictograma_al_inicio, 3)
                        int_NumeroPictograma_al_inicio = int_NumeroPictograma_al_inicio + 3
                    End If

                Next
                For i = 0 To int_NumeroDeComas
                    If i = 0 Then
                        str_FormatoPrecio = Arreglo_Comas(i)
                    Else
                        str_FormatoPrecio = str_FormatoPrecio & "," & Arreglo_Comas(i)
                    End If
                Next
            Else
                str_FormatoPrecio = str_Precio
            End If
            'Quitandole las comas de mas al inicio de la cadena
            str_FormatoPrecio = str_FormatoPrecio.TrimStart(",")
            ' Only exactly two parts count as having decimals. "1.234.5" takes the else branch and
            ' gives "$ 1.00" with decimals on, dropping the later parts.
            If Arreglo_Cadena_Principal.Length = 2 Then
                'Haciendo el proceso de valorar decimales que esperamos agregar
                If Arreglo_Cadena_Principal(1).Length > 2 Then
                    ' int_Digitos is used only when there are more than 2 decimals, and it is
                    ' capped at their count. One or two decimals are kept as given, so "12.5"
                    ' shows "$ 12.5" without padding.
                    If int_Digitos > Arreglo_Cadena_Principal(1).Length Then
                        'Esto para saber los digitos que necesitamos representar extraidos del numero original
                        int_Digitos = Arreglo_Cadena_Principal(1).Length
                    End If
                    If bl_Decimal = True Then
                        str_FormatoPrecio = "$ " & str_FormatoPrecio & "." + Arreglo_Cadena_Principal(1).Substring(0, int_Digitos)
                    Else
                        str_FormatoPrecio = "$ " & str_FormatoPrecio
                    End If
                Else
                    If bl_Decimal = True Then
                        str_FormatoPrecio = "$ " & str_FormatoPrecio & "." + Arreglo_Cadena_Principal(1)
                    Else
                        str_FormatoPrecio = "$ " & str_FormatoPrecio
                    End If
                End If
            Else
                If bl_Decimal = True Then
                    str_FormatoPrecio = "$ " & str_FormatoPrecio & ".00"
                Else
                    str_FormatoPrecio = "$ " & str_FormatoPrecio
                End If
            End If

            Return str_FormatoPrecio
        Catch exc As Exception
            Return "Dato Invalido"
        End Try
    End Function
    ''' <summary>
    ''' Uppercases the text, drops every "-", spells each digit as a Spanish word and joins what
    ''' remains with "-": "a1-b" gives "A-UNO-B".
    ''' </summary>
    Public Function Cadena_to_Deletreo(ByVal str_Cadena As String) As String
        Dim i As Integer
        Dim str_Convertida As String
        Dim str_aux As String
        Dim str_NumeroTexto As String
        Dim num As Double
        str_Cadena = str_Cadena.ToUpper()

        str_Convertida = ""
        For i = 1 To str_Cadena.Length
            str_aux = Mid(str_Cadena, i, 1)
            If str_aux <> "-" Then
                ' The separator depends on the position, not on the output so far, so input
                ' starting with "-" produces output starting with "-".
                If i > 1 Then
                    str_Convertida = str_Convertida & "-"
                End If
                If IsNumeric(str_aux) Then
                    num = Val(str_aux)
                    Select Case num
                        Case 0
                            str_NumeroTexto = "CERO"
                        Case 1
                            str_NumeroTexto = "UNO"
                        Case 2
                            str_NumeroTexto = "DOS"
                        Case 3
                            str_NumeroTexto = "TRES"
                        Case 4
                            str_NumeroTexto = "CUATRO"
                        Case 5
                            str_NumeroTexto = "CINCO"
                        Case 6
                            str_NumeroTexto = "SEIS"
                        Case 7
                            str_NumeroTexto = "SIETE"
                        Case 8
                            str_NumeroTexto = "OCHO"
                        Case 9
                            str_NumeroTexto = "NUEVE"
                    End Select
                    str_Convertida = str_Convertida & str_NumeroTexto
                Else
                    str_Convertida = str_Convertida & str_aux
                End If
            End If
        Next
        Return str_Convertida
    End Function
    ''' <summary>
    ''' Needs exactly 10 characters and reorders day, month and year into year, month, day without
    ''' separators. Characters 3 and 6 are skipped whatever they hold, and any other length returns
    ''' "Fecha Incorrecta".
    ''' </summary>
    Public Function Formato_Fecha_BaseDatos(ByVal str_Fecha As String) As String
        Dim int_Longitud As Integer
        Dim str_Dia As String
        Dim str_Mes As String
        Dim str_Ano As String

        int_Longitud = str_Fecha.Length
        If int_Longitud = 10 Then
            str_Dia = Mid(str_Fecha, 1, 2)
            str_Mes = Mid(str_Fecha, 4, 2)
            str_Ano = Mid(str_Fecha, 7, 4)
            Return str_Ano & str_Mes & str_Dia
        Else
            Return "Fecha Incorrecta"
        End If
    End Function
    Public Function Cadena_a_FormatoTitulo(ByVal str_Cadena As String) As String
        '===================================================
        ' CADENA_A_FORMATOTITULO
        '
        ' Mejora el Visual de una porción de texto
        ' Cambia la primera letra de cada palabra a
        ' Mayúsculas las otras a minúsculas
        '===================================================

        Dim Y As Integer
        Dim Car As String
        Dim Cadena As String

        ' Upper then lower casing leaves the whole text lowercase before the first character is
        ' raised.
        Cadena = str_Cadena.ToUpper()
        Cadena = Cadena.ToLower()
        Car = Mid$(Cadena, 1, 1)
        Cadena = Car.ToUpper & Mid$(Cadena, 2)

        Y = 1
        Do
            ' Each space found raises the character after it, and the search resumes one past that
            ' space. Only spaces separate words, so "hola-MUNDO x" becomes "Hola-mundo X".
            Y = InStr(Y, Cadena, " ")
            If Y > 0 Then
                Car = Mid$(Cadena, Y + 1, 1)
                Cadena = Mid$(Cadena, 1, Y) & Car.ToUpper() & Mid$(Cadena, Y + 2, Len(Cadena) - Y + 2)
            Else
                Return Cadena
            End If
            Y = Y + 1
        Loop While Y > 0
        Return Cadena
    End Function
    ''' <summary>
    ''' Right-pads to the required character count and never truncates: "ab", 5, "*" gives "ab***".
    ''' A space pad becomes "&amp;nbsp;" when bl_IsHTML is set, so HTML output is longer than the
    ''' required count.
    ''' </summary>
    Public Function Rellena_Cadena(ByVal str_Cadena As String, ByVal int_Longitud_Requerida As Integer, ByVal bl_IsHTML As Boolean, ByVal str_Caracter As String) As String
        Dim int_Veces As Integer
        Dim str_CadenaDeBlancos As String
        Dim i As Integer
        If str_Cadena.Length < int_Longitud_Requerida Then
            str_CadenaDeBlancos = ""
            int_Veces = int_Longitud_Requerida - str_Cadena.Length
            For i = 1 To int_Veces
                If str_Caracter = " " Then
                    If bl_IsHTML = True Then
                        str_CadenaDeBlancos = str_CadenaDeBlancos & "&nbsp;"
                    Else
                        str_CadenaDeBlancos = str_CadenaDeBlancos & " "
                    End If
                Else
                    str_CadenaDeBlancos = str_CadenaDeBlancos & str_Caracter
                End If
            Next
            Return str_Cadena & str_CadenaDeBlancos
        Else
            Return str_Cadena
        End If
    End Function
    ''' <summary>
    ''' Rewrites marked text. "@@|" becomes "@ " and its three characters are consumed. An "@"
    ''' followed by "@" and then anything else gives two spaces, and the second "@" is then read
    ''' again on its own. A lone "@" becomes a space. CR and LF become "&lt;br&gt;" in HTML mode or
    ''' vanish otherwise, and any other character is copied.
    ''' </summary>
    Public Function Formatea_FichaHistorica(ByVal str_Cadena As String, ByVal bl_IsHTML As Boolean) As String
        Dim int_Serie As Integer
        Dim str_Caracter1 As Char
        Dim str_Caracter2 As Char
        Dim str_Caracter3 As Char
        Dim str_Final As String
        Dim int_Marcador As Integer = 0
        ' The position comes from int_Marcador, not c. The loop always ends through the exception
        ' raised once fewer than three characters remain from int_Marcador, and the code after the
        ' loop handles those last one or two characters.
        For Each c As Char In str_Cadena
            Try
                str_Caracter1 = str_Cadena.Substring(int_Marcador, 1)
                'Hay texto después del último salto de línea
                int_Serie = 0
                str_Caracter2 = str_Cadena.Substring(int_Marcador + 1, 1)
                str_Caracter3 = str_Cadena.Substring(int_Marcador + 2, 1)
            Catch ex As ArgumentOutOfRangeException
                If int_Serie = 1 Or int_Serie = 2 Then
                    Exit For
                Else
                    int_Serie = 0
                    Exit For
                End If
            End Try

            'Primera condición, si existe una arroba en la primer posición
            If str_Caracter1 = "@" Then
                'Se revisa si hay un salto (@@|) o (@@)
                If str_Caracter2 = "@" Then
                    If str_Caracter3 = "|" Then
                        'Significa que hay un salto de línea
                        str_Final = str_Final & "@"
                        int_Marcador = int_Marcador + 2
                        int_Serie = 1
                    Else
                        'No es un salto de línea
                        str_Final = str_Final & " "
                    End If
                    str_Final = str_Final & " "
                Else
                    'Es un simple arroba o un arroba en secuencia
                    str_Final = str_Final & " "
                End If
            Else
                'Se revisa las siguientes condiciones
                If Asc(str_Caracter1) = 10 Or Asc(str_Caracter1) = 13 Then
                    If bl_IsHTML = True Then
                        str_Final = str_Final & "<br>"
                    End If

                Else
                    'Es una simple letra
                    str_Final = str_Final & str_Caracter1
                End If
            End If
            int_Marcador = int_Marcador + 1
        Next
        ' The tail maps "@" to a space but copies CR and LF unchanged, unlike the loop. For
        ' example, "ab@@|cd" gives "ab@ " in the loop, and "cd" is added here.
        If int_Serie = 0 And str_Cadena.Length > int_Marcador Then
            'Cuando la cadena no tenga salto de linea al final
            str_Caracter1 = str_Cadena.Substring(int_Marcador, 1)
            If str_Caracter1 = "@" Then
                str_Final = str_Final & " "
            Else
                str_Final = str_Final & str_Caracter1
            End If
            If str_Cadena.Length > int_Marcador + 1 Then
                str_Caracter2 = str_Cadena.Substring(int_Marcador + 1, 1)
                If str_Caracter2 = "@" Then
                    str_Final = str_Final & " "
                Else
                    str_Final = str_Final & str_Caracter2
                End If
            End If
        End If
        ' Empty input skips both the loop and the tail, so the result is Nothing rather than an
        ' empty string.
        Return str_Final
    End Function
End Class
