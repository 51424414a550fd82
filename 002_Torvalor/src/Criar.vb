' Builds the customer block printed at the top of A4 documents, with the salutation, name, tax
' number, phone and province each on its own line and the country always written as ANGOLA.
Imports Org.BouncyCastle
Imports Ionic.Zip
Public Class Criar
    Public Shared Function CABECALHO_CLIENTE_A4(ByVal Nome50 As String, ByVal Nif50 As String, ByVal Telefone50 As String, ByVal Provincia50 As String, ByVal Endereco50 As String) As String
        'cola a simples para os clientes com formatacao A4
        Dim Resultado50 As String = "vAZIO"
        Dim Nome52 As String
        Dim NIFinicial69 As String
        Dim Provincia69 As String
        Dim TelFinal69 As String
        Dim SaltoDeLinha50 As Boolean = False
        Nome52 = UCase("Exmo (s) Sr.(s) ") & vbNewLine & UCase(Nome50)
        NIFinicial69 = vbNewLine & "NIF: " & Nif50
        TelFinal69 = vbNewLine & "TEL: " & Telefone50
        Provincia69 = vbNewLine & UCase(Provincia50) & " - " & "ANGOLA"
        ' A phone shorter than 8 characters drops its whole line, while a placeholder or short NIF
        ' keeps the bare "NIF:" label; neither argument may be Nothing, since Length is read.
        If Telefone50.Length < 8 Then TelFinal69 = ""
        If UCase(Nif50) = "VAZIO" Or Nif50.Length < 6 Or Nif50 = "999999999" Then NIFinicial69 = vbNewLine & "NIF: "
        Resultado50 = Nome52 & NIFinicial69 & TelFinal69 & Provincia69
        Return Resultado50
    End Function


End Class
