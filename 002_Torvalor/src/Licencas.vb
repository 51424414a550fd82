''' <summary>
''' Holds the fields of a licence serial whose decrypted text has ten "@"-separated fields in a
''' fixed order: client NIF, invoice number, serial id, validation code, module code, days, machine
''' count, attendant, registration date and mask. The keyed constructor decrypts with
''' AssinaturaDIgital.DESENCRIPTAR_COM_CHAVE_PRIVADA and fills the instance itself. The two
''' converter functions instead return a new Licencas, one from already-decrypted text and one that
''' decrypts first. The placeholder "Vazio" marks a serial that yielded no usable fields.
''' </summary>
Public Class Licencas
    Property IdSerial80 As String
    Property NifDoCliente As String
    Property TempoDaLicencaEmDias As String
    Property CodigoModulo As String

    ' Atendente que efectuou o registo
    Property UsernameAtendente As String
    Property LicencaEncriptada As String
    Property LicencaDescriptografadaEncriptada As String

    ' Data do registo
    Property DataRegisto As String
    Property Mascara As String
    Property CodigoDeValidacao As String
    Property NumeroDeMaquinas As Integer
    Property NumeroFacturaAGT As String
    Property NomeModulo As String

    ''' <summary>
    ''' Fields are filled only when the decrypted text splits into exactly ten parts, which means
    ''' nine "@" separators. Any other count leaves the placeholder values, and the mask, date,
    ''' validation code, invoice and machine count stay unset.
    ''' </summary>
    Sub New(ByVal CodigoEncriptado50 As String, ChavePrivada50 As String)

        LicencaDescriptografadaEncriptada = AssinaturaDIgital.DESENCRIPTAR_COM_CHAVE_PRIVADA(CodigoEncriptado50, ChavePrivada50)
        Dim Base1 As String = LicencaDescriptografadaEncriptada
        Dim Dividido As String
        Dim DL As Array = Base1.Split("@")

        Dividido = ""

        If DL.Length = 10 Then
            NifDoCliente = DL(0)
            NumeroFacturaAGT = DL(1)
            IdSerial80 = DL(2)
            CodigoDeValidacao = DL(3)
            CodigoModulo = DL(4)
            TempoDaLicencaEmDias = DL(5)
            ' NumeroDeMaquinas is an Integer, so the text in DL(6) is converted implicitly and
            ' must be numeric.
            NumeroDeMaquinas = DL(6)
            UsernameAtendente = DL(7)
            DataRegisto = DL(8)
            Mascara = DL(9)
            LicencaEncriptada = CodigoEncriptado50
            NomeModulo = "Nome do módulo"
        Else
            IdSerial80 = "Vazio"
            NifDoCliente = "Vazio"
            ' TempoDaLicencaEmDias is a String, so this stores "0".
            TempoDaLicencaEmDias = 0
            CodigoModulo = "Vazio"
            NomeModulo = "Vazio"
            UsernameAtendente = "Vazio"
            LicencaEncriptada = "Vazio"
        End If

    End Sub


    Public Sub New()

    End Sub


    ''' <summary>
    ''' Expects text that is already decrypted and reads indexes 0 to 9 without checking the count,
    ''' so input with fewer than ten fields fails on indexing.
    ''' </summary>
    Public Function CONVERTER_DE_SERIAL_DESCODIFICADO_PARA_CLASSE(ByVal Serial50 As String) As Licencas

        Dim CriptoGrafar As New CriptoRendaniaEstatico

        Dim Base1 As String = Serial50
        Dim DL As Array = Base1.Split("@")

        Dim Lic As New Licencas

        Lic.NifDoCliente = DL(0)
        Lic.NumeroFacturaAGT = DL(1)
        Lic.IdSerial80 = DL(2)
        Lic.CodigoDeValidacao = DL(3)
        Lic.CodigoModulo = DL(4)
        Lic.TempoDaLicencaEmDias = DL(5)
        Lic.NumeroDeMaquinas = DL(6)
        Lic.UsernameAtendente = DL(7)
        Lic.DataRegisto = DL(8)
        Lic.Mascara = DL(9)
        ' Here LicencaEncriptada receives the decoded input as given, not an encrypted serial.
        Lic.LicencaEncriptada = Serial50
        Lic.NomeModulo = "Nome do módulo"

        Return Lic
    End Function


    Public Function CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE(ByVal Serial50 As String, ByVal ChavePrivada50 As String) As Licencas


        Dim Lic As New Licencas

        ' "Demo", "DEMO", an empty string and "Vazio" are not decrypted. They go to the
        ' placeholder branch.
        If Serial50 <> "Demo" And Serial50 <> "DEMO" And Serial50 <> "" And Serial50 <> "Vazio" Then
            Dim CriptoGrafar As New CriptoRendaniaEstatico
            Dim LicencoDescriptografado50 As String = AssinaturaDIgital.DESENCRIPTAR_COM_CHAVE_PRIVADA(Serial50, ChavePrivada50)
            Dim Base1 As String = LicencoDescriptografado50
            Dim DL As Array = Base1.Split("@")

            Lic.NifDoCliente = DL(0)
            Lic.NumeroFacturaAGT = DL(1)
            Lic.IdSerial80 = DL(2)
            Lic.CodigoDeValidacao = DL(3)
            Lic.CodigoModulo = DL(4)
            Lic.TempoDaLicencaEmDias = DL(5)
            Lic.NumeroDeMaquinas = DL(6)
            Lic.UsernameAtendente = DL(7)
            Lic.DataRegisto = DL(8)
            Lic.Mascara = DL(9)
            Lic.LicencaEncriptada = Serial50
            Lic.NomeModulo = "Nome do módulo"

            Return Lic

        Else

            ' These are the same placeholders as in the keyed constructor's fallback. Properties
            ' not listed here stay Nothing.
            Lic.IdSerial80 = "Vazio"
            Lic.NifDoCliente = "Vazio"
            Lic.TempoDaLicencaEmDias = 0
            Lic.CodigoModulo = "Vazio"
            Lic.NomeModulo = "Vazio"
            Lic.UsernameAtendente = "Vazio"
            Lic.LicencaEncriptada = "Vazio"
            Return Lic
        End If

    End Function


End Class
