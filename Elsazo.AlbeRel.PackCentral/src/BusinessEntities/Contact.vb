' Holds a contact person's name, role, company, phone, fax, cell and e-mail details as a data
' contract. Two read-only helpers join each main phone number with its optional extension for
' display. The stored properties are plain field wrappers with no validation. The helpers read the
' same private fields, so they always reflect the latest setter values, and they are not
' serialized because they lack DataMember.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    ''' <summary>
    ''' Twelve of the fourteen properties carry DataMember. The two Full properties are computed on
    ''' every read and never appear in the serialized form.
    ''' </summary>
    <DataContract()> Public Class Contact

#Region "Members"

        Private _Department As String
        Private _PersonName As String
        Private _Title As String
        Private _CompanyName As String
        Private _PhoneNumber1 As String
        Private _PhoneNumber1Ext As String
        Private _PhoneNumber2 As String
        Private _PhoneNumber2Ext As String
        Private _FaxNumber As String
        Private _CellPhone As String
        Private _EmailAddress As String
        Private _Type As String

#End Region

#Region "Properties"

        <DataMember()> Public Property Department() As String
            Get
                Return _Department
            End Get
            Set(ByVal value As String)
                _Department = value
            End Set
        End Property

        <DataMember()> Public Property PersonName() As String
            Get
                Return _PersonName
            End Get
            Set(ByVal value As String)
                _PersonName = value
            End Set
        End Property

        <DataMember()> Public Property Title() As String
            Get
                Return _Title
            End Get
            Set(ByVal value As String)
                _Title = value
            End Set
        End Property

        <DataMember()> Public Property CompanyName() As String
            Get
                Return _CompanyName
            End Get
            Set(ByVal value As String)
                _CompanyName = value
            End Set
        End Property

        <DataMember()> Public Property PhoneNumber1() As String
            Get
                Return _PhoneNumber1
            End Get
            Set(ByVal value As String)
                _PhoneNumber1 = value
            End Set
        End Property

        <DataMember()> Public Property PhoneNumber1Ext() As String
            Get
                Return _PhoneNumber1Ext
            End Get
            Set(ByVal value As String)
                _PhoneNumber1Ext = value
            End Set
        End Property

        ''' <summary>
        ''' Appends " - " and the extension only when the extension is neither Nothing nor empty.
        ''' For example, 555-0100 with extension 12 gives "555-0100 - 12", and with no extension it
        ''' gives "555-0100". String.Format renders a Nothing number as empty, so a missing number
        ''' with extension 12 yields " - 12".
        ''' </summary>
        Public ReadOnly Property PhoneNumber1Full() As String
            Get
                Return String.Format("{0}{1}", _PhoneNumber1, If(String.IsNullOrEmpty(_PhoneNumber1Ext), String.Empty, " - " & _PhoneNumber1Ext))
            End Get
        End Property

        <DataMember()> Public Property PhoneNumber2() As String
            Get
                Return _PhoneNumber2
            End Get
            Set(ByVal value As String)
                _PhoneNumber2 = value
            End Set
        End Property

        <DataMember()> Public Property PhoneNumber2Ext() As String
            Get
                Return _PhoneNumber2Ext
            End Get
            Set(ByVal value As String)
                _PhoneNumber2Ext = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same composition as PhoneNumber1Full, applied to the second number and its
        ''' extension. It reads the fields directly, so a change to PhoneNumber2 or PhoneNumber2Ext
        ''' shows up on the next read.
        ''' </summary>
        Public ReadOnly Property PhoneNumber2Full() As String
            Get
                Return String.Format("{0}{1}", _PhoneNumber2, If(String.IsNullOrEmpty(_PhoneNumber2Ext), String.Empty, " - " & _PhoneNumber2Ext))
            End Get
        End Property

        <DataMember()> Public Property FaxNumber() As String
            Get
                Return _FaxNumber
            End Get
            Set(ByVal value As String)
                _FaxNumber = value
            End Set
        End Property

        <DataMember()> Public Property CellPhone() As String
            Get
                Return _CellPhone
            End Get
            Set(ByVal value As String)
                _CellPhone = value
            End Set
        End Property

        <DataMember()> Public Property EmailAddress() As String
            Get
                Return _EmailAddress
            End Get
            Set(ByVal value As String)
                _EmailAddress = value
            End Set
        End Property

        ''' <summary>
        ''' A free-form string; no set of allowed values is enforced here.
        ''' </summary>
        <DataMember()> Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal value As String)
                _Type = value
            End Set
        End Property

#End Region

    End Class

End Namespace
