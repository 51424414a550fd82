''' <summary>
''' Holds one worker's absences, fixed salary, base salary and allowances. The amounts keep their
''' cents.
''' </summary>
Public Class Matematica_Financeira

    ''' <summary>
    ''' contem a informação de quantas faltas o trabalhador teve ao serviço
    ''' </summary>
    Property Numero_de_Faltas As Integer

    ''' <summary>
    ''' contem a informação do salário a ser pago ao trabalhador
    ''' </summary>
    Property Salario_Fixo As Double

    ''' <summary>
    ''' É  a remuneração mensal fixa paga pelo empregador numa mesma data e, normalmente, 
    ''' igual em todos os meses (Artigo 151.º, n.º 1 da LGT).
    ''' </summary>
    Property Salario_Base As Double

    ''' <summary>
    ''' Todos os subsídios e outras regalias pagas em regime não obrigatório, e quaisquer gratificações  pelo empregador,paga ao trabalhador,(subsidio sem incentivo fiscal)
    '''  Subsídios periódicos tornados obrigatórios por lei, contrato coletivo de trabalho ou outra  convenção entre o empregador e o trabalhador. (Artigo 151.º, n.º 2 da LGT).
    ''' </summary>
    Property Subssidio_Descontavel As Double

    ''' <summary>
    ''' Subsídio de alojamento, 
    ''' Representação, 
    ''' Refeição, 
    ''' Sendo a remuneração mensal total o montante pago ao trabalhador sem incentivo 
    ''' fiscal que concorreu para a formação da taxa de retenção aplicada sobre o mesmo.
    ''' </summary>
    Property Subssidio_Não_descontavel As Double


End Class
