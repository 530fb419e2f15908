''' <summary>
''' Secondary code paired with a MetricCode; None (0) is its only value.
''' </summary>
Public Enum MetricSubCode
    None = 0
End Enum
