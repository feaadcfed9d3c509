''' <summary>
''' Selects between the two metric types, stored as 0 and 1.
''' </summary>
Public Enum MetricTypeEnum
    French_Metric_Type = 0
    British_Metric_Type = 1
End Enum
