''' <summary>
''' Spells a whole number in Spanish words, handling values under a thousand directly and recursing
''' on the thousands count and the remainder for larger ones.
''' </summary>
Public Class FuncionesEspecificas
    Public Function ConvierteNumeroASTexto(ByVal numero As Long) As String
        Dim Unidades() As String = {"cero", "uno", "dos", "tres", "cuatro", "cinco", "seis", "siete", "ocho", "nueve", _
            "diez", "once", "doce", "trece", "catorce", "quince", "dieciséis", "diecisiete", "dieciocho", "diecinueve", _
            "veinte", "veintiuno", "veintidós", "veintitrés", "veinticuatro", "veinticinco", "veintiséis", "veintisiete", "veintiocho", "veintinueve"}
        ' The first three entries stay empty because every value under 30 is answered from
        ' Unidades before Decenas is ever read.
        Dim Decenas() As String = {"", "", "", "treinta", "cuarenta", "cincuenta", "sesenta", "setenta", "ochenta", "noventa"}
        Dim Centenas() As String = {"", "ciento", "doscientos", "trescientos", "cuatrocientos", "quinientos", "seiscientos", "setecientos", "ochocientos", "novecientos"}
        Dim str_Texto As String
        If numero < 30 Then
            Return Unidades(numero)
        ElseIf numero < 100 Then
            ' Tens from 30 upward: 31 gives Decenas(3) "treinta", then " y " and Unidades(1), so
            ' "treinta y uno"; 40 stops at "cuarenta".
            str_Texto = Decenas(numero \ 10)
            If numero Mod 10 > 0 Then str_Texto = str_Texto & " y " & Unidades(numero Mod 10)
            Return str_Texto
        ElseIf numero = 100 Then
            ' Exactly 100 is "cien", while 101 takes the next branch and becomes "ciento" plus
            ' "uno".
            Return "cien"
        ElseIf numero < 1000 Then
            str_Texto = Centenas(numero \ 100)
            If numero Mod 100 > 0 Then str_Texto = str_Texto & " " & ConvierteNumeroASTexto(numero Mod 100)
            Return str_Texto
        End If
        ' A single thousand is plain "mil", so 1999 gives "mil novecientos noventa y nueve";
        ' otherwise the thousands count is spelled first, so 2024 gives "dos mil" then
        ' "veinticuatro".
        If numero \ 1000 = 1 Then
            str_Texto = "mil"
        Else
            str_Texto = ConvierteNumeroASTexto(numero \ 1000) & " mil"
        End If
        If numero Mod 1000 > 0 Then str_Texto = str_Texto & " " & ConvierteNumeroASTexto(numero Mod 1000)
        Return str_Texto
    End Function
End Class
