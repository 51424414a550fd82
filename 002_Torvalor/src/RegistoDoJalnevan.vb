''' <summary>
''' Loads registration data when constructed, reading two .torvalor files in the application startup
''' folder through Ficheiro.LER_FICHEIRO. One file supplies the serial, and the other is used for
''' both the installation date and the last login. Data_Expiracao gets a fixed text, and months of
''' use are set to 0. Days of use come from a SerialRendaniaDescodificador built on the serial text.
''' </summary>
Public Class RegistoDoJalnevan
    Property Serial_Actual As String
    Property Data_de_Instalacao As String

    Property Data_Expiracao As String

    Property Data_do_ultimo_login As String

    Property Tempo_de_uso_em_meses As Integer
    Property Tempo_de_uso_em_dias As Integer

    Sub New()
        Dim serial_local As String = Application.StartupPath & "/JalnevanNsabi.torvalor"
        Dim Data_de_Instalacao_local As String = Application.StartupPath & "/jalnevanNtangwaNtete.torvalor"
        Dim Data_final_actual = Application.StartupPath & "/jalnevanNtangwaNtete.torvalor"

        Dim serial_actual_Criptado As String = Ficheiro.LER_FICHEIRO(serial_local)
        Dim Data_de_Instalacao_Criptado As String = Ficheiro.LER_FICHEIRO(Data_de_Instalacao_local)
        Dim Data_UltimoLogin As String = Ficheiro.LER_FICHEIRO(Data_final_actual)
        Dim data_de_expiracao As String = "06-01-1993"
        Dim Descodificador As New SerialRendaniaDescodificador(serial_actual_Criptado)

        Me.Serial_Actual = serial_actual_Criptado

        Me.Data_de_Instalacao = Data_de_Instalacao_Criptado

        Me.Data_Expiracao = data_de_expiracao

        Me.Data_do_ultimo_login = Data_UltimoLogin

        Me.Tempo_de_uso_em_meses = 0

        Me.Tempo_de_uso_em_dias = Descodificador.Tempo_de_Uso
    End Sub
End Class
