''' <summary>
''' Mails a file through the system's mail client (frmMain's manifest-to-file job): the recipients
''' and attachments gathered here go to Simple MAPI's MAPISendMail with the mail client's window
''' shown, so the user can edit and send the message.
''' </summary>
Friend Class MapiHelper

    Private ReadOnly _Recipients As New List(Of String)
    Private ReadOnly _Attachments As New List(Of String)

    Private Const MAPI_TO As Integer = 1
    Private Const MAPI_LOGON_UI As Integer = &H1
    Private Const MAPI_DIALOG As Integer = &H8
    Private Const SUCCESS_SUCCESS As Integer = 0
    Private Const MAPI_USER_ABORT As Integer = 1

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Private Class MapiMessage
        Public Reserved As Integer
        Public Subject As String
        Public NoteText As String
        Public MessageType As String
        Public DateReceived As String
        Public ConversationID As String
        Public Flags As Integer
        Public Originator As IntPtr
        Public RecipCount As Integer
        Public Recips As IntPtr
        Public FileCount As Integer
        Public Files As IntPtr
    End Class

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Private Class MapiRecipDesc
        Public Reserved As Integer
        Public RecipClass As Integer
        Public Name As String
        Public Address As String
        Public EIDSize As Integer
        Public EntryID As IntPtr
    End Class

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Private Class MapiFileDesc
        Public Reserved As Integer
        Public Flags As Integer
        Public Position As Integer
        Public PathName As String
        Public FileName As String
        Public FileType As IntPtr
    End Class

    <Runtime.InteropServices.DllImport("MAPI32.DLL", CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Private Shared Function MAPISendMail(Session As IntPtr, UIParam As IntPtr, Message As MapiMessage, Flags As Integer, Reserved As Integer) As Integer
    End Function

    Public Sub AddRecipientTo(Address As String)
        _Recipients.Add(Address)
    End Sub

    Public Sub AddAttachment(FileName As String)
        _Attachments.Add(FileName)
    End Sub

    ''' <summary>
    ''' Opens the mail client's new-message window with the recipients, subject, body and
    ''' attachments; throws with MAPI's error number if the client refuses the message.
    ''' </summary>
    Public Sub SendMailPopup(Subject As String, Body As String)
        Dim Message As New MapiMessage With {.Subject = Subject, .NoteText = Body}
        Dim Allocated As New List(Of IntPtr)
        Try
            Message.Recips = ToArray(_Recipients.ConvertAll(Function(Address) CObj(New MapiRecipDesc With {.RecipClass = MAPI_TO, .Name = Address, .Address = "SMTP:" & Address})), GetType(MapiRecipDesc), Allocated)
            Message.RecipCount = _Recipients.Count
            Message.Files = ToArray(_Attachments.ConvertAll(Function(Path) CObj(New MapiFileDesc With {.Position = -1, .PathName = Path, .FileName = IO.Path.GetFileName(Path)})), GetType(MapiFileDesc), Allocated)
            Message.FileCount = _Attachments.Count
            Dim Result As Integer
            Try
                Result = MAPISendMail(IntPtr.Zero, IntPtr.Zero, Message, MAPI_LOGON_UI Or MAPI_DIALOG, 0)
            Catch ex As DllNotFoundException
                SendThroughDesktopMailer(Subject, Body)
                Return
            End Try
            If Result <> SUCCESS_SUCCESS AndAlso Result <> MAPI_USER_ABORT Then Throw New Exception("MAPISendMail failed: " & Result)
        Finally
            For Each Pointer As IntPtr In Allocated
                Runtime.InteropServices.Marshal.FreeHGlobal(Pointer)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Lays the structures out one after another in unmanaged memory, as MAPI reads them.
    ''' </summary>
    Private Shared Function ToArray(Items As List(Of Object), ItemType As Type, Allocated As List(Of IntPtr)) As IntPtr
        If Items.Count = 0 Then Return IntPtr.Zero
        Dim Size As Integer = Runtime.InteropServices.Marshal.SizeOf(ItemType)
        Dim Pointer As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Size * Items.Count)
        Allocated.Add(Pointer)
        For Index As Integer = 0 To Items.Count - 1
            Runtime.InteropServices.Marshal.StructureToPtr(Items(Index), New IntPtr(Pointer.ToInt64 + Index * Size), False)
        Next
        Return Pointer
    End Function

    ' Stand-in for MAPISendMail where no MAPI library exists (Mono on Linux): the desktop's
    ' xdg-email opens the user's mail client with the same recipients, subject, body and files.
    Private Sub SendThroughDesktopMailer(Subject As String, Body As String)
        Dim Arguments As New Text.StringBuilder
        Arguments.AppendFormat("--subject ""{0}"" --body ""{1}""", Subject, Body)
        For Each FileName As String In _Attachments
            Arguments.AppendFormat(" --attach ""{0}""", FileName)
        Next
        For Each Address As String In _Recipients
            Arguments.AppendFormat(" ""{0}""", Address)
        Next
        Process.Start("xdg-email", Arguments.ToString())
    End Sub

End Class
