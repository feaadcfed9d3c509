Imports System.Xml
Imports System.Xml.Xsl
Imports System.Text

Public Class XMLHelper

    ''' <summary>
    ''' DefaultValue is returned only when the node is missing; a present but empty node gives
    ''' "". A FieldSize of 0 or less means no limit. For example, FieldSize 5 with text
    ''' "ABCDEFG" gives "ABCDE".
    ''' </summary>
    Public Shared Function GetNodeTextValue(Node As XmlNode, Optional FieldSize As Long = 0, Optional DefaultValue As String = "") As String
        'This function is to return the value from an XmlNode and limit the string length to the correct size of the database field, before assigning it to the
        'record set objects to insert into the database.
        If Node Is Nothing OrElse Node.InnerText Is Nothing Then
            Return DefaultValue
        ElseIf (FieldSize > 0) AndAlso (Node.InnerText.Length > FieldSize) Then
            Return Node.InnerText.Substring(0, FieldSize)
        Else
            Return Node.InnerText
        End If

    End Function

    ''' <summary>
    ''' Node is late-bound, so any object with InnerText is accepted. A missing node gives
    ''' Date.MinValue instead of an error.
    ''' </summary>
    Public Shared Function GetNodeDateValue(Node As Object) As Date
        'This function is to return the value from an XmlNode and format it
        'before assigning it to the record set objects to insert into the
        'database.
        If (Node) IsNot Nothing Then
            Return DateTimeHelper.ResolveBizTalkDate(Node.InnerText)
        Else
            Return Date.MinValue
        End If

    End Function

    ''' <summary>
    ''' Parsing uses the current culture. Text that does not parse, including empty text, gives
    ''' DefaultValue, so a stored 0 cannot be told apart from bad input when the default is 0.
    ''' </summary>
    Public Shared Function GetNodeNumberValue(Node As XmlNode, Optional DefaultValue As Double = 0) As Double
        Dim NodeNumber As Double
        'This function is to return the value from an XmlNode and format it before assigning it to the
        'record set objects to insert into the database.
        If (Node Is Nothing) Then
            Return DefaultValue
        Else
            If Double.TryParse(Node.InnerText, NodeNumber) Then
                Return NodeNumber
            Else
                Return DefaultValue
            End If
        End If
    End Function

    ''' <summary>
    ''' SetNamedItem replaces an attribute of the same name, so two calls leave one attribute
    ''' holding the last value. Document must be the one that owns ParentNode.
    ''' </summary>
    Public Shared Function AddAttribute(ByRef Document As XmlDocument, ByRef ParentNode As XmlNode, Name As String, Value As String) As XmlAttribute
        'This function is a generic function to create a new XmlAttribute object and add it to the parent node passed in as a parameter, it also
        'sets the name and value of the new attribute.  The function will also return a reference to the new attribute for the functions that call it.

        Dim NewAttribute As XmlAttribute

        NewAttribute = Document.CreateAttribute(Name)
        NewAttribute.Value = Value
        ParentNode.Attributes.SetNamedItem(NewAttribute)

        Return NewAttribute
    End Function

    ''' <summary>
    ''' InnerText is escaped as text, not parsed as markup. Numbers passed by callers are
    ''' converted to strings implicitly.
    ''' </summary>
    Public Shared Function AddElement(ByRef Document As XmlDocument, ByRef ParentNode As XmlNode, Name As String, Optional InnerText As String = "") As XmlElement
        'This function will add a new XmlElement to the parent node and also return a reference to the new node for the functions that call it to add
        'any attributes that are needed.

        Dim NewElement As XmlNode

        NewElement = Document.CreateElement(Name)
        NewElement.InnerText = InnerText
        ParentNode.AppendChild(NewElement)

        Return NewElement

    End Function

    ''' <summary>
    ''' The result is an WelraNoDocument root with one AccessResponse child. That child holds
    ''' DocumentType, EntityID, SubscriberID, Version "1.00", TimeStamp and Reference1 to
    ''' Reference5, in that order. Unset references still appear as empty elements.
    ''' </summary>
    Public Shared Function CreateWelraNoResponseDocument(DocumentType As Integer, EntityID As Long, SubscriberID As Long, Optional Reference1 As String = "", Optional Reference2 As String = "", Optional Reference3 As String = "", Optional Reference4 As String = "", Optional Reference5 As String = "") As XmlDocument
        'this function is to create the root XmlDocument that will contain the Response sent back to the customer, with the access response node
        'populated with the header values.

        Dim Document As New XmlDocument
        Dim NewElement As XmlElement
        Dim XMLDeclaration As XmlProcessingInstruction
        Dim ResponseNode As XmlNode

        NewElement = Document.CreateElement("WelraNoDocument")
        ' The declaration is built as a processing instruction and the whole document is
        ' parsed from text, so the root is preceded by an XML declaration that names UTF-8.
        XMLDeclaration = Document.CreateProcessingInstruction("xml", "version = '1.0' encoding='UTF-8' standalone='yes'")
        'Microsoft used UTF-16 as the default for the built-in XmlDocument but the MSMQ only seems to accept UTF-8 so we need to use a declaration at the top to ensure
        'that the correct encoding type is used.

        Document.LoadXml(XMLDeclaration.OuterXml & NewElement.OuterXml)

        'First thing we need to do is create a response node under Xml Document element
        'and load all of the data for the root access response node.

        ResponseNode = AddElement(Document, Document.DocumentElement, "AccessResponse")

        'Now we need to add all the properties as elements of the access response node.

        AddElement(Document, ResponseNode, "DocumentType", DocumentType)
        AddElement(Document, ResponseNode, "EntityID", EntityID)
        AddElement(Document, ResponseNode, "SubscriberID", SubscriberID)
        AddElement(Document, ResponseNode, "Version", "1.00")
        ' The "s" format gives yyyy-MM-ddTHH:mm:ss in local time, with no time-zone offset.
        AddElement(Document, ResponseNode, "TimeStamp", Now.ToString(("s")))
        AddElement(Document, ResponseNode, "Reference1", Reference1)
        AddElement(Document, ResponseNode, "Reference2", Reference2)
        AddElement(Document, ResponseNode, "Reference3", Reference3)
        AddElement(Document, ResponseNode, "Reference4", Reference4)
        AddElement(Document, ResponseNode, "Reference5", Reference5)

        Return Document

    End Function


    ''' <summary>
    ''' The layout matches the response document, but under AccessRequest, and EntityPIN takes
    ''' the place of SubscriberID.
    ''' </summary>
    Public Shared Function CreateWelraNoRequestDocument(DocumentType As Integer, EntityID As Long, EntityPin As String, Optional Reference1 As String = "", Optional Reference2 As String = "", Optional Reference3 As String = "", Optional Reference4 As String = "", Optional Reference5 As String = "") As XmlDocument
        'this function is to create the root XmlDocument that will contain the Request, with the access request node
        'populated with the header values.

        Dim Document As New XmlDocument
        Dim NewElement As XmlElement
        Dim XMLDeclaration As XmlProcessingInstruction
        Dim RequestNode As XmlNode

        NewElement = Document.CreateElement("WelraNoDocument")
        ' The processing instruction is parsed from text together with the root so that the
        ' document starts with a declaration naming UTF-8.
        XMLDeclaration = Document.CreateProcessingInstruction("xml", "version = '1.0' encoding='UTF-8' standalone='yes'")
        'Microsoft used UTF-16 as the default for the built-in XmlDocument but the MSMQ only seems to accept UTF-8 so we need to use a declaration at the top to ensure
        'that the correct encoding type is used.

        Document.LoadXml(XMLDeclaration.OuterXml & NewElement.OuterXml)

        'First thing we need to do is create a request node under Xml Document element
        'and load all of the data for the root access request node.

        RequestNode = AddElement(Document, Document.DocumentElement, "AccessRequest")

        'Now we need to add all the properties as elements of the access request node.

        AddElement(Document, RequestNode, "DocumentType", DocumentType)
        AddElement(Document, RequestNode, "EntityID", EntityID)
        AddElement(Document, RequestNode, "EntityPIN", EntityPin)
        AddElement(Document, RequestNode, "Version", "1.00")
        AddElement(Document, RequestNode, "TimeStamp", Now.ToString(("s")))
        AddElement(Document, RequestNode, "Reference1", Reference1)
        AddElement(Document, RequestNode, "Reference2", Reference2)
        AddElement(Document, RequestNode, "Reference3", Reference3)
        AddElement(Document, RequestNode, "Reference4", Reference4)
        AddElement(Document, RequestNode, "Reference5", Reference5)

        Return Document

    End Function

    Public Shared Function ApplyXSLT(XSLTDocument As XmlDocument, InputDocument As XmlDocument) As String
        'function to convert an OWS message into an XML string to be stored into the database field

        Dim XSLT As New System.Xml.Xsl.XslCompiledTransform
        Dim XSLTSettings As New System.Xml.Xsl.XsltSettings(True, True)

        ' With no stylesheet resolver, xsl:import and xsl:include cannot be resolved.
        XSLT.Load(XSLTDocument, XSLTSettings, Nothing)
        Dim StringBuilder As New System.Text.StringBuilder
        ' The writer uses the stylesheet's own output settings, but the output goes into a
        ' StringBuilder. An encoding named in xsl:output therefore does not change the string
        ' returned.
        Dim XMLWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(StringBuilder, XSLT.OutputSettings)

        XSLT.Transform(InputDocument, XMLWriter)
        Return StringBuilder.ToString

    End Function

    ''' <summary>
    ''' Both readers are consumed by this call, and closing them stays with the caller.
    ''' </summary>
    Public Shared Function ApplyXSLT(XSLTDocument As XmlReader, InputDocument As XmlReader) As String
        'function to convert an OWS message into an XML string to be stored into the database field

        Dim XSLT As New System.Xml.Xsl.XslCompiledTransform
        Dim XSLTSettings As New System.Xml.Xsl.XsltSettings(True, True)

        XSLT.Load(XSLTDocument, XSLTSettings, Nothing)
        Dim StringBuilder As New System.Text.StringBuilder
        Dim XMLWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(StringBuilder, XSLT.OutputSettings)

        XSLT.Transform(InputDocument, XMLWriter)
        Return StringBuilder.ToString

    End Function

    Public Shared Function CreateDocumentFromString(XMLString As String) As XmlDocument
        Dim xml As New XmlDocument
        ' With no resolver, external DTDs and entities referenced by the string are not
        ' fetched. Malformed input throws XmlException.
        xml.XmlResolver = Nothing
        xml.LoadXml(XMLString)
        Return xml
    End Function

End Class
