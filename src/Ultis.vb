Imports System.Configuration
Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' Conversions and checks shared by the screens. Numbers typed or shown on screen are in the
''' Brazilian format ("R$ 1.234,56"); values read from the database arrive as numbers.
''' </summary>
Module Ultis
    Private ReadOnly culturaBR As New CultureInfo("pt-BR")
    Private ReadOnly nomesMeses() As String = {"Janeiro", "Fevereiro", "Março", "Abril", "Maio", "Junho",
        "Julho", "Agosto", "Setembro", "Outubro", "Novembro", "Dezembro"}

    ''' <summary>Null, empty and unreadable values give 0.</summary>
    Public Function mCDec(valor As Object) As Decimal
        If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
        If TypeOf valor Is String Then
            Dim texto As String = Regex.Replace(CStr(valor), "[^0-9,.\-]", "")
            Dim resultado As Decimal
            If Decimal.TryParse(texto, NumberStyles.Number, culturaBR, resultado) Then Return resultado
            Return 0
        End If
        Try
            Return Convert.ToDecimal(valor, culturaBR)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>Null gives 0.</summary>
    Public Function mCInt(valor As Object) As Integer
        Return CInt(mCDec(valor))
    End Function

    ''' <summary>The value rounded as the format shows it, e.g. "N2" keeps two decimals.</summary>
    Public Function mCDecCulture(valor As Object, formato As String) As Decimal
        Return Decimal.Parse(mCDec(valor).ToString(formato, culturaBR), NumberStyles.Number, culturaBR)
    End Function

    Public Function firstDayOfMonth(data As Date) As Date
        Return New Date(data.Year, data.Month, 1)
    End Function

    Public Function lastDayOfMonth(data As Date) As Date
        Return firstDayOfMonth(data).AddMonths(1).AddDays(-1)
    End Function

    Public Function getNomeMes(mes As Integer) As String
        Return nomesMeses(mes - 1)
    End Function

    ''' <summary>Puts the CPF (11 digits) or CNPJ (14 digits) mask on; other text comes back as it is.</summary>
    Public Function FormatarCnpjCpf(cnpjCpf As String) As String
        Dim digitos As String = Regex.Replace(cnpjCpf & "", "\D", "")
        If digitos.Length = 11 Then Return Convert.ToUInt64(digitos).ToString("000\.000\.000\-00")
        If digitos.Length = 14 Then Return Convert.ToUInt64(digitos).ToString("00\.000\.000\/0000\-00")
        Return cnpjCpf
    End Function

    Public Function ValidaCPF(cpf As String) As Boolean
        Return ValidaDigitos(cpf, 11, {10, 9, 8, 7, 6, 5, 4, 3, 2}, {11, 10, 9, 8, 7, 6, 5, 4, 3, 2})
    End Function

    Public Function ValidaCNPJ(cnpj As String) As Boolean
        Return ValidaDigitos(cnpj, 14, {5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2}, {6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2})
    End Function

    ''' <summary>Checks both check digits (modulo 11); a number of one repeated digit is invalid.</summary>
    Private Function ValidaDigitos(numero As String, tamanho As Integer, pesos1() As Integer, pesos2() As Integer) As Boolean
        Dim digitos As String = Regex.Replace(numero & "", "\D", "")
        If digitos.Length <> tamanho OrElse digitos.Distinct().Count = 1 Then Return False
        Return digitos(tamanho - 2) = DigitoVerificador(digitos, pesos1) AndAlso digitos(tamanho - 1) = DigitoVerificador(digitos, pesos2)
    End Function

    Private Function DigitoVerificador(digitos As String, pesos() As Integer) As Char
        Dim soma As Integer = 0
        For i = 0 To pesos.Length - 1
            soma += Val(digitos(i)) * pesos(i)
        Next
        Dim resto As Integer = soma Mod 11
        Return CStr(If(resto < 2, 0, 11 - resto))
    End Function

    Public Function IsValidEmailFormat(email As String) As Boolean
        Return Regex.IsMatch(email & "", "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function

    ''' <summary>The environment the program runs in, from App.config's appSettings.</summary>
    Public Function GetAmbiente() As String
        Return ConfigurationManager.AppSettings("ambiente") & ""
    End Function
End Module
