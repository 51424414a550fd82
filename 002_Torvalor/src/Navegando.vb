''' <summary>
''' Carries the same folder-path strings as MinhaConexao, without the connection string, plus
''' String_do_momento and Codigo_do_momento. torvalor_PASTA_PARA_FOTOS_DA_RAIZ defaults to
''' Application.StartupPath, and every other property is Nothing until a caller sets it.
''' </summary>
Public Class Navegando

    Public Property String_do_momento As String
    Public Property Codigo_do_momento As String

    Public Property torvalor_PASATA_servidora As String

    Public Property torvalor_PASATA_DE_FOTOS_DE_USUARIOS As String
    Public Property torvalor_PASATA_DE_FOTOS_DE_FUNCIONARIOS As String
    Public Property torvalor_PASATA_DE_FOTOS_DE_ALUNOS As String
    Public Property torvalor_PASATA_DE_FOTOS_DE_CANDIDATOS As String
    Public Property torvalor_PASTA_PARA_FOTOS_DO_SISTEMA As String
    Public Property torvalor_PASTA_PARA_FOTOS_DA_RAIZ As String = Application.StartupPath
    Public Property torvalor_PASTA_DE_COPIAS_DE_SEGURANCA As String

End Class
