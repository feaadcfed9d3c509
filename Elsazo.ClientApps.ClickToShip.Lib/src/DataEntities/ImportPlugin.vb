' Holds one import plugin's settings as a plain mutable object: each public property reads and
' writes its own private field, with no validation, parsing or change tracking, so whatever a
' caller assigns, including Nothing for the strings, is returned unchanged. Unlike the quote
' records, its properties carry no ColumnInfo attribute; only the class carries a TableInfo
' attribute.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
    <TableInfo("ImportPlugins", "ID", True)>
    Public Class ImportPlugin
        Private _ID As Integer
        Private _Name As String
        Private _ClassName As String
        Private _FileFilter As String
        ''' <summary>
        ''' ImportTypes and RequiredProperties are each one string. Any list they hold stays unsplit
        ''' here, so splitting and checking are left to the code that reads them.
        ''' </summary>
        Private _ImportTypes As String
        Private _RequiredProperties As String
        ''' <summary>
        ''' Starts as False, like any Boolean field, until a caller sets it.
        ''' </summary>
        Private _RequireTableSelection As Boolean

        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(value As String)
                _Name = value
            End Set
        End Property
        Public Property ClassName() As String
            Get
                Return _ClassName
            End Get
            Set(value As String)
                _ClassName = value
            End Set
        End Property
        Public Property FileFilter() As String
            Get
                Return _FileFilter
            End Get
            Set(value As String)
                _FileFilter = value
            End Set
        End Property
        Public Property ImportTypes() As String
            Get
                Return _ImportTypes
            End Get
            Set(value As String)
                _ImportTypes = value
            End Set
        End Property
        Public Property RequiredProperties() As String
            Get
                Return _RequiredProperties
            End Get
            Set(value As String)
                _RequiredProperties = value
            End Set
        End Property
        Public Property RequireTableSelection() As Boolean
            Get
                Return _RequireTableSelection
            End Get
            Set(value As Boolean)
                _RequireTableSelection = value
            End Set
        End Property
    End Class
End Namespace
