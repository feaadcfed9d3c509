' Holds a vehicle's ID and type text as two plain properties over private fields. ID carries a
' ColumnInfo attribute and Vehicle_Type a DataMember attribute. Neither setter checks its value,
' so the type string is Nothing until set.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
    <TableInfo("Vehicles", "ID", False)>
    Public Class VehicleRecord
        Private _ID As Integer

        Private _Vehicle_Type As String
        <ColumnInfo("ID")>
        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property
        <DataMember>
        Public Property Vehicle_Type() As String
            Get
                Return _Vehicle_Type
            End Get
            Set(value As String)
                _Vehicle_Type = value
            End Set
        End Property

    End Class

End Namespace
