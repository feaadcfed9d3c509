' Holds one piece of reference text with an integer ID as two plain properties over private
' fields. Nothing limits the text's length or content, and it is Nothing until set.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfo("ShipperReferences", "ID", True)>
    Public Class ShipperReferenceRecord

        Private _ID As Integer
        Private _Text As String

        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = value
            End Set
        End Property

    End Class

End Namespace
