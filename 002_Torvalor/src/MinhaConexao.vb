''' <summary>
''' Holds a set of string settings filled in by callers: one named as a connection string and the
''' rest as folder paths. Only torvalor_PASTA_PARA_FOTOS_DA_RAIZ has a default,
''' Application.StartupPath; the others stay Nothing until assigned.
''' </summary>
Public Class MinhaConexao

    Public Property torvalor_STRING_DE_COMEXAO As String
    Public Property torvalor_PASATA_servidora As String

    Public Property torvalor_PASATA_DE_FOTOS_DE_USUARIOS As String
    Public Property torvalor_PASATA_DE_FOTOS_DE_FUNCIONARIOS As String
    Public Property torvalor_PASATA_DE_FOTOS_DE_ALUNOS As String
    Public Property torvalor_PASATA_DE_FOTOS_DE_CANDIDATOS As String
    Public Property torvalor_PASTA_PARA_FOTOS_DO_SISTEMA As String
    Public Property torvalor_PASTA_PARA_FOTOS_DA_RAIZ As String = Application.StartupPath
    Public Property torvalor_PASTA_DE_COPIAS_DE_SEGURANCA As String


End Class
