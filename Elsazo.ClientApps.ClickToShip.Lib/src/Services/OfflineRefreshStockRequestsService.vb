' Stores and checks offline stock refresh requests, which arrive as base64 text holding an XML
' document. IsValidOfflineRefreshStockRequest decodes and validates the text. On success it fills
' an unsaved request record and a waybill range record through its ByRef parameters; on failure it
' sets both to Nothing. Exists looks up a stored request by token and Add inserts one; the
' validator calls neither.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Xml

Namespace Services
Public Class OfflineRefreshStockRequestsService

    Public Shared Sub Add(ByRef OfflineRefreshStockRequest As OfflineRefreshStockRequestRecord)
        Using DB As New DBs.DBMain(False)
            DB.DB.Add(OfflineRefreshStockRequest)
        End Using
    End Sub

    ''' <summary>
    ''' True when at least one stored request has this token, matched through the Token search
    ''' field.
    ''' </summary>
    Public Shared Function Exists(Token As String) As Boolean
        Using DB As New DBs.DBMain(False)
            Dim Existing = DB.DB.SelectAll(Of OfflineRefreshStockRequestRecord)(New SearchOptions("Token", Token))
            Return Existing.Count > 0
        End Using
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, so the response holds at most one
    ''' error code; on success it holds none and both records are filled.
    ''' </summary>
    Public Shared Function IsValidOfflineRefreshStockRequest(Text As String, ByRef OfflineRefreshStockRequestRecord As OfflineRefreshStockRequestRecord, ByRef WaybillRangeRecord As WaybillRangeRecord) As FunctionResponse
        Dim Response As New FunctionResponse
        Dim xmlDoc As XmlDocument
        Dim Key As String
        Dim ProductGroup As String
        Dim FromWaybill As String
        Dim ToWaybill As String
        Dim ValidTo As String
        Dim ValidToDate As DateTime
        Try
            ' Any failure in decoding or XML parsing is reported as InvalidRequestBody instead of
            ' being thrown.
            xmlDoc = Text.DecodeBase64.ToXmlDocument
        Catch ex As Exception
            Response.AddErrorCode(New ErrorCode("InvalidRequestBody", Nothing))
            OfflineRefreshStockRequestRecord = Nothing
            WaybillRangeRecord = Nothing
            Return Response
        End Try
        ' The // paths match the first such element anywhere in the document. A missing element
        ' gives Nothing and is reported as a missing field.
        Key = NodeText(xmlDoc, "//Key")
        ProductGroup = NodeText(xmlDoc, "//ProductGroup")

        FromWaybill = NodeText(xmlDoc, "//FromWaybill")
        ToWaybill = NodeText(xmlDoc, "//ToWaybill")
        ValidTo = NodeText(xmlDoc, "//ValidTo")

        If String.IsNullOrEmpty(Key) OrElse String.IsNullOrEmpty(ProductGroup) OrElse String.IsNullOrEmpty(FromWaybill) OrElse String.IsNullOrEmpty(ToWaybill) OrElse String.IsNullOrEmpty(ValidTo) Then
            Response.AddErrorCode(New ErrorCode("MissingFieldsInRequest", Nothing))
            OfflineRefreshStockRequestRecord = Nothing
            WaybillRangeRecord = Nothing
            Return Response
        ElseIf Not ProductGroup.ToUpper.In({"EXP", "DOM"}) Then
            Response.AddErrorCode(New ErrorCode("InvalidProductGroupInRequest", Nothing))
            OfflineRefreshStockRequestRecord = Nothing
            WaybillRangeRecord = Nothing
            Return Response
        ElseIf Not ValidTo.IsValidDateTime Then
            Response.AddErrorCode(New ErrorCode("InvalidExpirationDateInRequest", Nothing))
            OfflineRefreshStockRequestRecord = Nothing
            WaybillRangeRecord = Nothing
            Return Response
        Else
            ValidToDate = ValidTo.ToDateTime
            ' The expiry must fall after today, and times are dropped first. A ValidTo of today at
            ' 23:59 gives 0 days and is rejected, while tomorrow gives 1 and passes.
            If ValidToDate.Date.Subtract(Date.Now.Date).Days <= 0 Then
                Response.AddErrorCode(New ErrorCode("RequestExpired", Nothing))
                OfflineRefreshStockRequestRecord = Nothing
                WaybillRangeRecord = Nothing
                Return Response

            End If
        End If


        ' The record keeps the original base64 Text, not the decoded XML, and uses Key as its
        ' Token.
        OfflineRefreshStockRequestRecord = New OfflineRefreshStockRequestRecord With {
            .ID = 0,
            .Token = Key,
            .Text = Text,
            .TS = Date.Now
        }

        ' A fresh range starts at its first waybill, so CurrentWaybill equals FromWaybill; waybill
        ' numbers stay the strings read from the XML.
        WaybillRangeRecord = New WaybillRangeRecord With {
            .CurrentWaybill = FromWaybill,
            .FromWaybill = FromWaybill,
            .ID = Nothing,
            .LastUsed = Date.Now,
            .Product = ProductGroup,
            .ToWaybill = ToWaybill,
            .Ts = Date.Now
        }


        Return Response

    End Function

    Private Shared Function NodeText(xmlDoc As XmlDocument, XPath As String) As String
        ' Whitespace-only content trims to an empty string, which the caller then treats as a
        ' missing field.
        Dim Node As XmlNode = xmlDoc.DocumentElement.SelectSingleNode(XPath)
        If Node Is Nothing Then Return Nothing
        Return Node.InnerText.Trim
    End Function

End Class

End Namespace
