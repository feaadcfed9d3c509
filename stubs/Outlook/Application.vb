' Stand-in for Outlook's Application object, which CreateObject("Outlook.Application") makes: no mail, no profiles, only the default Contacts folder.

Namespace Outlook

    ''' <summary>
    ''' The contacts of the default Contacts folder (olFolderContacts, 10) are the ContactItem records
    ''' of an XML file in the user's profile: the file OUTLOOK_CONTACTS names, else
    ''' Outlook/Contacts.xml in the user's application data folder. The user or a test writes it
    ''' (an ArrayOfContactItem of ContactItem elements with the property names below); no file means
    ''' an empty folder.
    ''' </summary>
    <ComVisible(True), ProgId("Outlook.Application")>
    Public Class Application

        Public Function GetNamespace(Type As String) As [NameSpace]
            If Not String.Equals(Type, "MAPI", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("Only the MAPI namespace is available.", NameOf(Type))
            End If
            Return New [NameSpace]
        End Function

        ''' <summary>
        ''' The body is empty, so nothing is closed or released here, whereas Outlook's Quit closes
        ''' the Outlook application.
        ''' </summary>
        Public Sub Quit()
        End Sub

        Friend Shared ReadOnly Property ContactsFile As String
            Get
                Dim FileName As String = Environment.GetEnvironmentVariable("OUTLOOK_CONTACTS")
                If String.IsNullOrEmpty(FileName) Then
                    FileName = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Outlook", "Contacts.xml")
                End If
                Return FileName
            End Get
        End Property

    End Class

    Public Class [NameSpace]

        Private _LoggedOn As Boolean = False

        ''' <summary>
        ''' Any profile logs on to the one store; there is no password and no dialog.
        ''' </summary>
        Public Sub Logon(Optional Profile As Object = Nothing, Optional Password As Object = Nothing, Optional ShowDialog As Object = Nothing, Optional NewSession As Object = Nothing)
            _LoggedOn = True
        End Sub

        Public Sub Logoff()
            _LoggedOn = False
        End Sub

        Public Function GetDefaultFolder(FolderType As Integer) As MAPIFolder
            If Not _LoggedOn Then
                Throw New InvalidOperationException("Log on before opening a folder.")
            End If
            If FolderType <> 10 Then
                Throw New ArgumentException("Only the Contacts folder (10) is available.", NameOf(FolderType))
            End If
            Dim Contacts As New List(Of ContactItem)
            If File.Exists(Application.ContactsFile) Then
                Using Reader As New StreamReader(Application.ContactsFile)
                    Contacts = CType(New XmlSerializer(GetType(List(Of ContactItem))).Deserialize(Reader), List(Of ContactItem))
                End Using
            End If
            Return New MAPIFolder With {.Items = Contacts}
        End Function

    End Class

    Public Class MAPIFolder

        ''' <summary>
        ''' A plain zero-based List stands in here, unlike Outlook's Items collection, which is
        ''' indexed from 1, so a loop written for one numbering skips or overruns an item in the
        ''' other.
        ''' </summary>
        Public Property Items As List(Of ContactItem)

    End Class

    ''' <summary>
    ''' The contact properties Outlook12Import reads; unset ones are empty.
    ''' </summary>
    Public Class ContactItem
        Public Property FullName As String = String.Empty
        Public Property FirstName As String = String.Empty
        Public Property Title As String = String.Empty
        Public Property Department As String = String.Empty
        Public Property CompanyName As String = String.Empty
        Public Property Email1Address As String = String.Empty
        Public Property BusinessAddress As String = String.Empty
        Public Property BusinessAddressCity As String = String.Empty
        Public Property BusinessAddressCountry As String = String.Empty
        Public Property BusinessAddressPostalCode As String = String.Empty
        Public Property BusinessAddressState As String = String.Empty
        Public Property BusinessAddressStreet As String = String.Empty
        Public Property BusinessAddressPostOfficeBox As String = String.Empty
        Public Property BusinessTelephoneNumber As String = String.Empty
        Public Property Business2TelephoneNumber As String = String.Empty
        Public Property BusinessFaxNumber As String = String.Empty
        Public Property CarTelephoneNumber As String = String.Empty
        Public Property CompanyMainTelephoneNumber As String = String.Empty
        Public Property HomeAddress As String = String.Empty
        Public Property HomeAddressCity As String = String.Empty
        Public Property HomeAddressCountry As String = String.Empty
        Public Property HomeAddressPostalCode As String = String.Empty
        Public Property HomeAddressPostOfficeBox As String = String.Empty
        Public Property HomeAddressState As String = String.Empty
        Public Property HomeAddressStreet As String = String.Empty
        Public Property HomeFaxNumber As String = String.Empty
        Public Property HomeTelephoneNumber As String = String.Empty
        Public Property Home2TelephoneNumber As String = String.Empty
        Public Property MailingAddress As String = String.Empty
        Public Property MailingAddressCity As String = String.Empty
        Public Property MailingAddressCountry As String = String.Empty
        Public Property MailingAddressPostalCode As String = String.Empty
        Public Property MailingAddressPostOfficeBox As String = String.Empty
        Public Property MailingAddressState As String = String.Empty
        Public Property MailingAddressStreet As String = String.Empty
        Public Property OtherAddress As String = String.Empty
        Public Property OtherAddressCity As String = String.Empty
        Public Property OtherAddressCountry As String = String.Empty
        Public Property OtherAddressPostalCode As String = String.Empty
        Public Property OtherAddressPostOfficeBox As String = String.Empty
        Public Property OtherAddressState As String = String.Empty
        Public Property OtherAddressStreet As String = String.Empty
        Public Property OtherFaxNumber As String = String.Empty
        Public Property OtherTelephoneNumber As String = String.Empty
    End Class

End Namespace
