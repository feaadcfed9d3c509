' Maps rows of dbo.Pack_CustomersSettings to objects for LINQ to SQL, exposing one mapped column,
' a non-null account entity of up to three characters.
Imports System.Data.Linq.Mapping
Imports Elsazo.AlbeRel.PackCentral.Contracts.DataObjects

Namespace Contracts

    <Table(Name:="dbo.Pack_CustomersSettings")>
    Public Class PackCustomerSettingRecord

#Region "Class variables"
        Private _AccountEntity As String
#End Region

#Region "Entity columns definition"
        <Column(Storage:="_AccountEntity", DbType:="VarChar(3) NOT NULL", CanBeNull:=False)> _
        Public Property AccountEntity() As String
            Get
                Return Me._AccountEntity
            End Get
            Set(ByVal value As String)
                ' String.Equals counts two Nothing values as equal, so assigning the current value
                ' again leaves the field untouched.
                If (String.Equals(Me._AccountEntity, value) = False) Then
                    Me._AccountEntity = value
                End If
            End Set
        End Property
#End Region


    End Class

End Namespace
