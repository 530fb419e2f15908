Imports CalreRix

''' <summary>The questionnaire's usage metric, under SDS's metric codes.</summary>
Public Enum MetricsEvent
    RDS_Questionnaire = MetricCode.SDS_RDSQuestionaireOutput
End Enum
