''' <summary>
''' Codes 888 and 999 stand apart from the sequential output codes; None, zero, is the default.
''' </summary>
Public Enum MetricCode
    None = 0
    SDS_VisioOutput = 1
    SDS_CLIOutput = 2
    SDS_DocOutput = 3
    SDS_RDSQuestionaireOutput = 4
    SDS_CopyToMyportfolio = 5
    SDS_Lite_VisioOutput = 6
    SDS_ExceptionOccured = 999
    SDS_ASUPImportingErrorReport = 888
End Enum
