''' <summary>
''' Offers two reversible text transforms chosen by an action flag, 1 to encode and any other value
''' to decode, plus a digit-extraction helper. Encripta_Basico shifts each character code by 4.
''' Encripta_Medio turns the text into three-digit character codes; Encripta then adds a chained key
''' to each code group, working from the last group back, and appends the two-digit random seed.
''' DesEncripta reads that seed back from the last two characters and undoes the chain in the same
''' right-to-left order. ExtraeDigito, a repeated digit sum, derives every key in that chain.
''' </summary>
Public Class Encriptacion
    Public Function Encripta_Basico(ByVal txt_Informacion As String, ByVal int_Accion As Integer) As String
        Try

            '1-- Encriptar
            '2-- Desencriptar
            Dim txt_Final As String
            Dim cont As Integer
            txt_Final = ""
            For cont = 1 To Len(txt_Informacion)
                If int_Accion = 1 Then
                    ' Action 1 subtracts 4 from each character code and any other action adds 4,
                    ' so the two actions are inverse shifts. A conversion failure returns the
                    ' exception message as the result.
                    txt_Final = txt_Final & Chr(Asc(Mid(txt_Informacion, cont, 1)) - 4)
                Else
                    txt_Final = txt_Final & Chr(Asc(Mid(txt_Informacion, cont, 1)) + 4)
                End If
            Next
            Return txt_Final
        Catch exc As Exception
            Return exc.Message
        End Try
    End Function
    Public Function Encripta_Medio(ByVal txt_Informacion As String, ByVal int_Accion As Integer) As String
        Dim num As Integer
        If txt_Informacion.Length = 0 Then
            Return ""
        Else
            If int_Accion = 1 Then
                ' A fresh seed from 1 to 99 is drawn on each call, so the same text encodes
                ' differently each time, yet it decodes through the seed stored at the end of its
                ' output.
                num = NumeroAleatorio()
                Return Encripta(ArmaCadenaParaEncriptado(txt_Informacion), num)
            Else
                Return ArmaCadenaParaDesEncriptado(DesEncripta(txt_Informacion))
            End If
        End If
    End Function
    Private Function ArmaCadenaParaEncriptado(ByVal txt_Informacion As String) As String
        Dim str_ValorDeCaracteres As String
        Dim cont As Integer
        str_ValorDeCaracteres = ""
        For cont = 1 To Len(txt_Informacion)
            ' Three digits per character, for example "A" becomes "065". Decoding relies on this
            ' fixed width to split the string back.
            str_ValorDeCaracteres = str_ValorDeCaracteres & Format(Asc(Mid(txt_Informacion, cont, 1)), "000")
        Next
        Return str_ValorDeCaracteres
    End Function
    Private Function ArmaCadenaParaDesEncriptado(ByVal txt_Informacion As String) As String
        Dim cont As Integer
        Dim str_Cadena As String
        str_Cadena = ""
        For cont = 1 To Len(txt_Informacion) Step 3
            str_Cadena = str_Cadena & Chr(Val(Mid(txt_Informacion, cont, 3)))
        Next
        Return str_Cadena
    End Function
    Private Function NumeroAleatorio() As Long
        Randomize()
        ' Rnd yields values from 0 up to but not including 1, so the result is 1 to 99 and always
        ' fits the two digits Encripta appends.
        Return (Int((99 * Rnd()) + 1))
    End Function
    Public Function ExtraeValoresSerie(ByVal NumeroSerie As String) As String
        Dim Serie As String
        Dim Total As Long
        Dim NumeroEncriptado As String
        Dim Longitud2 As Integer
        Dim Longitud_AlVes As Integer

        Longitud2 = Len(NumeroSerie)
        Serie = NumeroSerie

        NumeroEncriptado = ""
        Longitud_AlVes = Len(Serie)
        ' Reads every second character, counting back from the last: "123456" gives "246". Each
        ' single digit maps to itself through ExtraeDigito, and a non-digit counts as 0.
        Do While Longitud_AlVes > 0
            Total = ExtraeDigito(Val(Mid(Serie, Longitud_AlVes, 1)))
            NumeroEncriptado = Trim(Str(Total)) & NumeroEncriptado
            Longitud_AlVes = Longitud_AlVes - 2
        Loop
        Return NumeroEncriptado
    End Function
    Private Function Encripta(ByVal Informacion As String, ByVal Aleatorio As Long) As String
        Dim Longitud As Integer
        Dim str_Final As String
        Dim int_Digito As Integer
        Dim num_Encriptado As Long
        Dim int_Cont As Integer
        Longitud = Len(Informacion)
        'Asegura Longitud par 
        If Longitud Mod 2 <> 0 Then
            Longitud = Longitud + 1
        End If
        str_Final = Informacion
        int_Digito = ExtraeDigito(Aleatorio)
        num_Encriptado = int_Digito
        Encripta = ""
        For int_Cont = Len(str_Final) To 1 Step -3
            ' Worked example for "065" with seed 23: the key is ExtraeDigito(23)=5, the group
            ' becomes 65+5=70, written as "070", and the output is "07023". A group further left
            ' would use ExtraeDigito(70)=7 as its key.
            num_Encriptado = Val(Mid(str_Final, int_Cont - 2, 3)) + num_Encriptado
            Encripta = Format(num_Encriptado, "000") & Encripta
            num_Encriptado = ExtraeDigito(num_Encriptado)
        Next
        Encripta = Encripta & Format(Aleatorio, "00")
    End Function
    Private Function DesEncripta(ByVal Informacion As String) As String
        Dim str_Aleatorio As String
        Dim Encriptada As String
        Dim str_Cadena_Final As String
        Dim int_Clave As Integer
        Dim Clave As Long
        Dim int_Cont As Integer
        Dim num_DesEncriptada As Long
        ' Input shorter than 3 characters yields the fixed digit string "123" instead of decoded
        ' groups.
        If Len(Informacion) < 3 Then
            str_Cadena_Final = "123"
        Else
            ' The last two characters hold the seed and the encoded groups end just before them,
            ' which is why the loop starts at length minus 2.
            str_Aleatorio = Val(Mid(Informacion, Len(Informacion) - 1, 2))
            Encriptada = Informacion
            int_Clave = ExtraeDigito(str_Aleatorio)
            Clave = int_Clave
            DesEncripta = ""
            For int_Cont = Len(Encriptada) - 2 To 1 Step -3
                ' A group that would start before position 1 ends the loop, leaving only the
                ' groups decoded so far as the result.
                If int_Cont < 3 Then
                    str_Cadena_Final = "123"
                    Exit For
                Else
                    num_DesEncriptada = Val(Mid(Encriptada, int_Cont - 2, 3)) - Clave
                    DesEncripta = Format(num_DesEncriptada, "000") & DesEncripta
                    ' The next key comes from the encoded group, matching Encripta, which takes it
                    ' from the sum it has just written.
                    Clave = ExtraeDigito(Val(Mid(Encriptada, int_Cont - 2, 3)))
                End If
            Next
            str_Cadena_Final = DesEncripta
        End If
        Return str_Cadena_Final
    End Function
    Private Function ExtraeDigito(ByVal Cantidad As Long) As Integer
        Dim cont As Integer
        Dim Extraido As Long
        Dim Cadena As String
        Dim int_Final As Integer
        ' Sums the decimal digits until one digit remains: 9875 gives 29, then 11, then 2. Trim
        ' drops the leading space that Str puts before non-negative numbers.
        Cadena = Trim(Str(Cantidad))
        Do
            Extraido = 0
            For cont = 1 To Len(Cadena)
                Extraido = Extraido + Val(Mid(Cadena, cont, 1))
            Next
            Cadena = Trim(Str(Extraido))
            If Len(Cadena) = 1 Then
                int_Final = Extraido
                Exit Do
            End If
        Loop
        Return int_Final
    End Function
End Class
