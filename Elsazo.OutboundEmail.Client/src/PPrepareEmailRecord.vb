' Builds a fresh Email from a caller-supplied one as a BaseProcess step: the constructor stores
' the source, Process builds the copy, and the Email property exposes it. Address, Attachment and
' EmbeddedFileEntity objects are recreated, but byte arrays and ContentType objects are shared
' with the source, and strings and flags are copied directly. A source collection that is either
' Nothing or empty leaves the matching field of the copy as Nothing.
Imports Elsazo.OutboundEmail.Client.Contracts

Friend Class PPrepareEmailRecord
    Inherits Elsazo.Core.BaseProcess

#Region " Constructor "
    Friend Sub New(ByVal ClientEmail As Contracts.Email)
        MyBase.New()
        _ClientEmail = ClientEmail
    End Sub
    Private _ClientEmail As Contracts.Email = Nothing
    Private _Email As Contracts.Email = Nothing


#End Region

#Region " Public Properties "
    ''' <summary>
    ''' Returns Nothing until Process has run.
    ''' </summary>
    Friend ReadOnly Property Email() As Contracts.Email
        Get
            Return _Email
        End Get
    End Property
#End Region

#Region " Public Methods "
    Protected Overrides Sub Process()
        _Email = New Contracts.Email
        ' Count on an IEnumerable enumerates the sequence, and the loop then enumerates it again.
        ' An empty source is skipped, so a source with zero attachments yields Attachments =
        ' Nothing on the copy, not an empty list.
        If _ClientEmail.Attachments IsNot Nothing AndAlso _ClientEmail.Attachments.Count > 0 Then
            Dim tAttachmentList As New List(Of Contracts.Attachment)
            For Each tAttachment In _ClientEmail.Attachments
                ' Creates a new Attachment object, but its FileContents is the same array as the
                ' source's.
                tAttachmentList.Add(New Contracts.Attachment With {.FileName = tAttachment.FileName, .FileContents = tAttachment.FileContents})

            Next
            _Email.Attachments = tAttachmentList
        End If

        If _ClientEmail.BccAddresses IsNot Nothing AndAlso _ClientEmail.BccAddresses.Count > 0 Then
            Dim tAddresses As New List(Of Contracts.Address)
            For Each tAddress In _ClientEmail.BccAddresses
                tAddresses.Add(New Contracts.Address With {.DisplayText = tAddress.DisplayText, .EmailAddress = tAddress.EmailAddress})
            Next
            _Email.BccAddresses = tAddresses
        End If

        _Email.Body = _ClientEmail.Body

        If _ClientEmail.CcAddresses IsNot Nothing AndAlso _ClientEmail.CcAddresses.Count > 0 Then
            Dim tAddresses As New List(Of Contracts.Address)
            For Each tAddress In _ClientEmail.CcAddresses
                tAddresses.Add(New Contracts.Address With {.DisplayText = tAddress.DisplayText, .EmailAddress = tAddress.EmailAddress})
            Next
            _Email.CcAddresses = tAddresses
        End If

        _Email.ContentTransferEncoding = _ClientEmail.ContentTransferEncoding

        If _ClientEmail.EmbeddedFileList IsNot Nothing AndAlso _ClientEmail.EmbeddedFileList.Count > 0 Then
            Dim tEmbeddedList As New List(Of Contracts.EmbeddedFileEntity)
            For Each tEmbeddedFile In _ClientEmail.EmbeddedFileList
                ' Copies the ContentType and EmbeddedContent references, so the copy shares those
                ' objects with the source.
                tEmbeddedList.Add(New Contracts.EmbeddedFileEntity With {.ContentID = tEmbeddedFile.ContentID, .ContentType = tEmbeddedFile.ContentType, .EmbeddedContent = tEmbeddedFile.EmbeddedContent})
            Next
            _Email.EmbeddedFileList = tEmbeddedList
        End If

        _Email.IsHTML = _ClientEmail.IsHTML
        _Email.RequireCertificate = _ClientEmail.RequireCertificate
        ' Sender has no Nothing check: a source whose Sender is Nothing throws
        ' NullReferenceException here, after the earlier fields of the copy have already been set.
        _Email.Sender = New Contracts.Address With {.DisplayText = _ClientEmail.Sender.DisplayText, .EmailAddress = _ClientEmail.Sender.EmailAddress}
        _Email.Subject = _ClientEmail.Subject
        If _ClientEmail.ToAddresses IsNot Nothing AndAlso _ClientEmail.ToAddresses.Count > 0 Then
            Dim tAddressList As New List(Of Contracts.Address)
            For Each tAddress In _ClientEmail.ToAddresses
                tAddressList.Add(New Contracts.Address With {.DisplayText = tAddress.DisplayText, .EmailAddress = tAddress.EmailAddress})
            Next
            _Email.ToAddresses = tAddressList
        End If

        _Email.Reference1 = _ClientEmail.Reference1
        _Email.Reference2 = _ClientEmail.Reference2
    End Sub

    ''' <summary>
    ''' Adds no checks of its own.
    ''' </summary>
    Protected Overrides Sub Validate()

    End Sub
#End Region
End Class
