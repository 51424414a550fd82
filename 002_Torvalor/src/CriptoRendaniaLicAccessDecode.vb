''' <summary>
''' Builds a license record from a string of ten fields separated by '@'. The string is either given
''' already decoded, or first passed through AssinaturaDIgital.DESENCRIPTAR_COM_CHAVE_PRIVADA with a
''' private key. Both shared functions copy the fields into the properties in the same fixed order.
''' Each keeps its own input string in LicencaEncriptada and sets NomeModulo to a fixed text. The
''' second function returns an empty record, without decoding, for the demo and empty markers.
''' </summary>
Public Class CriptoRendaniaLicAccessDecode

    Public Property IdSerial80 As String
    Public Property NifDoCliente As String
    Public Property TempoDaLicencaEmDias As String
    Public Property CodigoModulo As String
    Public Property UsernameAtendente As String
    Public Property LicencaEncriptada As String
    Public Property LicencaDescriptografadaEncriptada As String
    Public Property DataRegisto As String
    Public Property Mascara As String
    Public Property CodigoDeValidacao As String
    Public Property NumeroDeMaquinas As Integer
    Public Property NumeroFacturaAGT As String
    Public Property NomeModulo As String

    ''' <summary>
    ''' Treats Serial50 as already decoded. For example, "A@B@C@D@E@30@2@F@G@H" gives NifDoCliente
    ''' "A", TempoDaLicencaEmDias "30" and NumeroDeMaquinas 2.
    ''' </summary>
    Public Shared Function CONVERTER_DE_SERIAL_DESCODIFICADO_PARA_CLASSE1(Serial50 As String) As CriptoRendaniaLicAccessDecode

        Dim RendaniaCriptoEstatica As New CriptoRendaniaEstatico

        Dim PrimeiroModuloCriptografado = Serial50
        ' Fields after index 9 are ignored. Input with fewer than ten fields throws
        ' IndexOutOfRangeException when the missing index is read below.
        Dim PrimeiroModuloCriptografadoSplitado() As String = PrimeiroModuloCriptografado.Split("@")

        Dim PrimeiroModuloCriptografadoClass As New CriptoRendaniaLicAccessDecode

        PrimeiroModuloCriptografadoClass.NifDoCliente = PrimeiroModuloCriptografadoSplitado(0)
        PrimeiroModuloCriptografadoClass.NumeroFacturaAGT = PrimeiroModuloCriptografadoSplitado(1)
        PrimeiroModuloCriptografadoClass.IdSerial80 = PrimeiroModuloCriptografadoSplitado(2)
        PrimeiroModuloCriptografadoClass.CodigoDeValidacao = PrimeiroModuloCriptografadoSplitado(3)
        PrimeiroModuloCriptografadoClass.CodigoModulo = PrimeiroModuloCriptografadoSplitado(4)
        PrimeiroModuloCriptografadoClass.TempoDaLicencaEmDias = PrimeiroModuloCriptografadoSplitado(5)
        ' The string field is converted to Integer implicitly, so non-numeric text here throws
        ' InvalidCastException.
        PrimeiroModuloCriptografadoClass.NumeroDeMaquinas = PrimeiroModuloCriptografadoSplitado(6)
        PrimeiroModuloCriptografadoClass.UsernameAtendente = PrimeiroModuloCriptografadoSplitado(7)
        PrimeiroModuloCriptografadoClass.DataRegisto = PrimeiroModuloCriptografadoSplitado(8)
        PrimeiroModuloCriptografadoClass.Mascara = PrimeiroModuloCriptografadoSplitado(9)

        ' Stores the whole input string as given, not a rebuilt form of the parsed fields.
        PrimeiroModuloCriptografadoClass.LicencaEncriptada = Serial50

        PrimeiroModuloCriptografadoClass.NomeModulo = "Nome do módulo"

        Return PrimeiroModuloCriptografadoClass

    End Function

    ''' <summary>
    ''' Decrypts Serial50 with ChavePrivada50, then parses the result with the same ten-field layout
    ''' as the function above.
    ''' </summary>
    Public Shared Function CONVERTER_DE_SERIAL_nao_DESCODIFICADO_PARA_CLASSE1(Serial50 As String, ChavePrivada50 As String) As CriptoRendaniaLicAccessDecode

        ' VB string equality treats Nothing as equal to String.Empty, so a Nothing serial also
        ' takes the Else branch instead of being decrypted.
        If Not [Serial50] = "Demo" And Not [Serial50] = "DEMO" And Not [Serial50] = [String].Empty And Not [Serial50] = "Vazio" Then

            Dim RendaniaCriptoEstatica As New CriptoRendaniaEstatico

            ' The decrypted text must use the same '@' layout with at least ten fields, or the
            ' indexing below throws.
            Dim LicencaDescriptografadaEncriptada As String = AssinaturaDIgital.DESENCRIPTAR_COM_CHAVE_PRIVADA(Serial50, ChavePrivada50)


            Dim PrimeiroModuloCriptografado = LicencaDescriptografadaEncriptada
            Dim PrimeiroModuloCriptografadoSplitado() As String = PrimeiroModuloCriptografado.Split("@")

            Dim PrimeiroModuloCriptografadoClass As New CriptoRendaniaLicAccessDecode

            PrimeiroModuloCriptografadoClass.NifDoCliente = PrimeiroModuloCriptografadoSplitado(0)
            PrimeiroModuloCriptografadoClass.NumeroFacturaAGT = PrimeiroModuloCriptografadoSplitado(1)
            PrimeiroModuloCriptografadoClass.IdSerial80 = PrimeiroModuloCriptografadoSplitado(2)
            PrimeiroModuloCriptografadoClass.CodigoDeValidacao = PrimeiroModuloCriptografadoSplitado(3)
            PrimeiroModuloCriptografadoClass.CodigoModulo = PrimeiroModuloCriptografadoSplitado(4)
            PrimeiroModuloCriptografadoClass.TempoDaLicencaEmDias = PrimeiroModuloCriptografadoSplitado(5)
            PrimeiroModuloCriptografadoClass.NumeroDeMaquinas = PrimeiroModuloCriptografadoSplitado(6)
            PrimeiroModuloCriptografadoClass.UsernameAtendente = PrimeiroModuloCriptografadoSplitado(7)
            PrimeiroModuloCriptografadoClass.DataRegisto = PrimeiroModuloCriptografadoSplitado(8)
            PrimeiroModuloCriptografadoClass.Mascara = PrimeiroModuloCriptografadoSplitado(9)

            ' Keeps the encrypted input rather than the decrypted text, so the record can be
            ' traced back to the serial it came from.
            PrimeiroModuloCriptografadoClass.LicencaEncriptada = Serial50

            PrimeiroModuloCriptografadoClass.NomeModulo = "Nome do módulo"

            Return PrimeiroModuloCriptografadoClass

        Else

            ' Every property keeps its default: Nothing for strings and 0 for NumeroDeMaquinas.
            ' Callers must check for this empty record, because no exception marks the demo or
            ' empty case.
            Dim PrimeiroModuloCriptografadoClass As New CriptoRendaniaLicAccessDecode
            Return PrimeiroModuloCriptografadoClass

        End If

    End Function

End Class
