' Data contract carrying a weight factor and its metric type across the service boundary.
Imports System.Runtime.Serialization
<DataContract()>
Public Class WeightFactorEntity
    <DataMember()> Public WeightFactor As Integer
    <DataMember()> Public MetricType As MetricTypeEnum
End Class
