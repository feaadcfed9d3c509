Imports System.Text.RegularExpressions
Imports Z.ExtensionMethods
Imports Elsazo.ClientApps.[Lib].Framework

Namespace Services
Public Class SchemesService


    ''' <summary>
    ''' Tokens and tree roots are tested against this string for an exact match on one
    ''' comma-separated entry.
    ''' </summary>
    Private Shared AllowedValues As String = "+,-,*,/,REGEX,REGEXBOL,MOD,ATN,__POS,__ATN"

    ''' <summary>
    ''' Downloads the schemes and their properties, then replaces the local copy. A null response
    ''' does nothing. A failed response throws with the service's description and leaves the stored
    ''' schemes as they were.
    ''' </summary>
    Public Shared Sub GetSchemes()
        Dim Schemes As New List(Of DataEntities.SchemeRecord)
        Dim SchemesProperties As New List(Of DataEntities.SchemesPropertyRecord)

        Dim res As Elsazo.ClientApps.[Lib].Framework.Common.Contracts.CallResponse

        Using cli As New Proxy.Client()
            res = cli.GetSchemes(Schemes, SchemesProperties)
        End Using

        If Not res Is Nothing Then
            If res.Result = False Then Throw New Exception(res.Description)
            If Not Schemes Is Nothing Then SaveSchemes(Schemes, SchemesProperties)
        End If


    End Sub

    ''' <summary>
    ''' The local tables are replaced, not merged: any scheme or property missing from this download
    ''' is gone afterwards.
    ''' </summary>
    Private Shared Sub SaveSchemes(SchemesRecords As List(Of DataEntities.SchemeRecord), SchemesPropertiesRecords As List(Of DataEntities.SchemesPropertyRecord))
        Using db = New DBs.DBMain(True)
            db.DB.DeleteAll(Of DataEntities.SchemeRecord)(New SearchOptions)
            db.DB.DeleteAll(Of DataEntities.SchemesPropertyRecord)(New SearchOptions)

            For Each val As DataEntities.SchemeRecord In SchemesRecords
                db.DB.Add(val)
            Next

            For Each val As DataEntities.SchemesPropertyRecord In SchemesPropertiesRecords
                db.DB.Add(val)
            Next
            db.DB.CompleteTransaction()

        End Using
    End Sub

    ''' <summary>
    ''' True only when a stored scheme matches the number and, unless ExpectedSchemeType is "*",
    ''' that scheme's type equals ExpectedSchemeType ignoring case. Any exception, including one
    ''' from a malformed formula, yields False instead of propagating.
    ''' </summary>
    Public Shared Function IsAWBSchemeValid(AWBNumber As String, ProductGroup As String, OriginEntity As String, ExpectedSchemeType As String, ByRef ActualSchemeType As String) As Boolean
        Dim _Schemes As New List(Of DataEntities.SchemeRecord)
        Dim _SchemesProperties As New List(Of DataEntities.SchemesPropertyRecord)
        Dim TotalRecords As Long
        Dim IsValid As Boolean = False

        Try

            Using db = New DBs.DBMain(False)
                _Schemes = db.DB.SelectAll(Of DataEntities.SchemeRecord)(New SearchOptions)
                _SchemesProperties = db.DB.SelectAll(Of DataEntities.SchemesPropertyRecord)(New SearchOptions)
            End Using

            ' TotalRecords receives the ID of the last scheme that matched, so it stays 0 when
            ' none did. The stripped number written back to AWBNumber stays local to this call.
            ValidateWaybill(WaybillNumber:=AWBNumber,
                                    OriginEntity:=OriginEntity,
                                    ProductGroup:=ProductGroup,
                                    SchemeRecordList:=_Schemes,
                                    SchemePropertiesList:=_SchemesProperties,
                                    SchemeID:=TotalRecords,
                                    ExpectedSchemeType:=ExpectedSchemeType,
                                    ActualSchemeType:=ActualSchemeType)


            If TotalRecords > 0 Then
                If ExpectedSchemeType = "*" OrElse ExpectedSchemeType.ToLower = ActualSchemeType.ToLower Then
                    IsValid = True
                End If
            End If
        Catch ex As Exception
            IsValid = False
        End Try


        IsAWBSchemeValid = IsValid
    End Function

    ''' <summary>
    ''' The return value is always ""; results go out through the ByRef parameters. Every filtered
    ''' scheme is tried, so the last one that matches sets WaybillNumber, SchemeID and
    ''' ActualSchemeType.
    ''' </summary>
    Private Shared Function ValidateWaybill(ByRef WaybillNumber As String, OriginEntity As String, ProductGroup As String,
                                     SchemeRecordList As List(Of DataEntities.SchemeRecord), SchemePropertiesList As List(Of DataEntities.SchemesPropertyRecord),
                                      ByRef SchemeID As Long, ExpectedSchemeType As String, ByRef ActualSchemeType As String) As String
        Dim op As New SearchOptions
        Dim FilteredSchemes As New List(Of DataEntities.SchemeRecord)
        Dim FilteredSchemesProperties As New List(Of DataEntities.SchemesPropertyRecord)
        Dim output As String
        Dim ActualResult As String
        Dim ExpectedResults As String
        Dim SchemeMatched As Boolean


        Dim SchemesToValidate As New List(Of DataEntities.SchemeRecord)

        ' An empty or "*" type means no type filter. Otherwise the comparison ignores case.
        If ExpectedSchemeType = "*" Or (String.IsNullOrEmpty(ExpectedSchemeType)) Then
            SchemesToValidate = SchemeRecordList
        Else
            SchemesToValidate = (From scheme In SchemeRecordList Where scheme.Type.ToLower = ExpectedSchemeType.ToLower Select scheme).ToList
        End If

        For Each val As DataEntities.SchemeRecord In SchemesToValidate

            With val

                ' Origins and ProductGroups are tested by substring, ignoring case, so "LON"
                ' passes a scheme listing "LONDON".
                If (.Origins = "*" Or .Origins.ToLower.Contains(OriginEntity.ToLower)) And (.ProductGroups = "*" Or .ProductGroups.ToLower.Contains(ProductGroup.ToLower)) Then
                    FilteredSchemes.Add(val)
                End If

            End With

        Next


        For Each val As DataEntities.SchemeRecord In FilteredSchemes

            With val

                ' Priority 0 switches a property off. The rest run in ascending Priority order,
                ' and the first failure rejects the scheme.
                FilteredSchemesProperties = SchemePropertiesList.FindAll(Function(o) o.SchemeID = val.ID AndAlso o.Priority <> 0).OrderBy(Function(o) o.Priority).ToList


                ' Only the first match is kept, so characters outside it are dropped from the
                ' number that the properties and the caller see.
                Dim match As Match = Regex.Match(WaybillNumber, val.FormatRegex)
                If match.Success Then
                    output = match.Value
                Else
                    output = ""
                End If


                If Not output.Equals("") Then
                    SchemeMatched = False
                    For Each _SchemeProperty In FilteredSchemesProperties
                        ' An expected result containing "|" is itself a formula, evaluated on the
                        ' same stripped number. Otherwise it is compared as literal text.
                        If _SchemeProperty.ExpectedResult.Contains("|") Then
                            ExpectedResults = EvaluateAdvanced(BuildFormulaExpressionTree(output, _SchemeProperty.ExpectedResult, AllowedValues), AllowedValues)
                        Else
                            ExpectedResults = _SchemeProperty.ExpectedResult
                        End If


                        ActualResult = EvaluateAdvanced(BuildFormulaExpressionTree(output, _SchemeProperty.PropertyValue, AllowedValues), AllowedValues)

                        ' A blank ActualResult never matches. Any evaluation error comes back as
                        ' "", so it fails the property even when the expected result is also
                        ' blank.
                        If ActualResult = ExpectedResults And Not ActualResult.Trim.Equals("") Then
                            SchemeMatched = True
                        Else
                            SchemeMatched = False
                            Exit For
                        End If


                    Next
                    If SchemeMatched Then

                        ' Later schemes in this loop then run against the stripped number, not the
                        ' original input.
                        WaybillNumber = output 'Updates waybill number with stripped characters
                        SchemeID = .ID.ToString
                        ActualSchemeType = .Type

                    Else
                        output = WaybillNumber
                        WaybillNumber = output
                    End If
                End If

            End With


        Next

        Return ""

    End Function

    ''' <summary>
    ''' Turns a "|"-separated formula into an operator tree using an operator stack and a tree
    ''' stack. "__IN" is replaced by the input before splitting, so "__IN|__POS|3" with "AB123"
    ''' becomes AB123 __POS 3. Tokens are trimmed, and empty tokens are skipped.
    ''' </summary>
    Private Shared Function BuildFormulaExpressionTree(InputString As String, formula As String, AllowedOperators As String) As Tree
        Dim osStack As New Stack ' Operators stack
        Dim treeStack As New Stack  ' Tree stack.

        formula = formula.Replace("__IN", InputString)


        For Each token As String In formula.Split("|")
            token = token.Trim
            If token <> "" Then

                If token = "(" Then
                    ' If it's an open parenthesis, push it's own new Tree onto the Opstack. This will be a stop marker for an operator to be pushed on top of it.
                    Dim subTree As Tree = New Tree(token)
                    osStack.Push(subTree)

                ElseIf Array.IndexOf(AllowedOperators.Split(","c), token) >= 0 Then
                    ' If it's an operator of any kind:
                    '          Create a subtree that has the operator as it's root element.  VB.NET (as in most languages
                    '          build this tree with the root node at the top of the structure was it branches out as it
                    '          moves down giving us the proper relationships and traversal properties that we desire.  As
                    '          such we wish to add the TREE with the highest priority operator on top of the ostack; the
                    '          operator with the lowets priority goes on the bottom of the structure (normally a '('),


                    Dim subTree As Tree = New Tree(token)
                    Dim sIn As String = ""
                    If osStack.Count > 0 Then ' look at stack to see if another operator just behind us is of higher priority
                        sIn = CType(osStack.Peek(), Tree).RootValueString()
                    End If

                    ' Push straight away when the stack is empty, when the top is "(", or when the
                    ' new operator binds tighter. Equal arithmetic priority is reduced first, so
                    ' 10|-|4|-|3 groups as (10-4)-3 = 3.
                    If sIn = "" Or sIn.Equals("(") Or Priority(sIn) < Priority(token) Then
                        osStack.Push(subTree)
                    Else
                        Dim Connect As Boolean
                        If osStack.Count > 0 Then
                            ' An operator of higher priority, or of equal arithmetic priority, is
                            ' folded into a subtree before the new one is pushed.
                            If sIn <> "(" And (Priority(sIn) > Priority(token) Or (Priority(sIn) = Priority(token) And Priority(token) > 0)) Then
                                Connect = True
                            Else
                                Connect = False
                            End If

                        Else
                            Connect = False
                        End If

                        While Connect = True
                            PopConnectPush(Opsstack:=osStack, TreeStack:=treeStack)

                            If osStack.Count > 0 Then
                                If CType(osStack.Peek, Tree).RootValueString <> "(" And (Priority(CType(osStack.Peek, Tree).RootValueString) > Priority(token) Or (Priority(CType(osStack.Peek, Tree).RootValueString) = Priority(token) And Priority(token) > 0)) Then
                                    Connect = True
                                Else
                                    Connect = False
                                End If

                            Else
                                Connect = False
                            End If
                        End While
                        osStack.Push(subTree) ' Now add our operator back to the ostack
                    End If

                ElseIf (token.Equals(")")) Then
                    ' A ")" without a matching "(" empties the stack, and Peek then throws
                    ' InvalidOperationException.
                    Dim dum As Tree = CType(osStack.Peek(), Tree)
                    While Not dum.RootValueString().Equals("(")
                        PopConnectPush(Opsstack:=osStack, TreeStack:=treeStack)
                        dum = CType(osStack.Peek(), Tree)
                    End While
                    ' Discards the "(" marker, so parentheses leave no node in the tree.
                    osStack.Pop()

                Else
                    ' Must ne a variable or number to come here
                    Dim subTree As Tree = New Tree(token)
                    treeStack.Push(subTree)

                End If
            End If
        Next

        ' Remaining operators are reduced from the top down. An empty formula, or an operator with
        ' fewer than two operands, makes a Pop throw on an empty stack.
        While (osStack.Count > 0)
            PopConnectPush(osStack, treeStack)
        End While
        ' The correct assemblied tree will be sitting on the top of the tree stack.
        Return CType(treeStack.Pop(), Tree)

    End Function


    ''' <summary>
    ''' The operand popped first becomes the right child, because Tree.AddtoTree fills RightNode
    ''' before LeftNode. So 8|-|3 evaluates as 8-3, not 3-8.
    ''' </summary>
    Private Shared Sub PopConnectPush(ByRef Opsstack As Stack, ByRef TreeStack As Stack)
        Dim CurrentTopLevelTreeRoot As Tree = CType(Opsstack.Pop(), Tree) ' Get the top tree from our ostack
        ' It's also single level (that is the first time it goes in it contains the top most operator.
        Dim val As Object = TreeStack.Pop() ' Now get the first value (or subtree) from the treeStack
        CurrentTopLevelTreeRoot.AddtoTree(val) ' Add this subtree to our top level ostack tree (this will be the right side of the operator)
        val = TreeStack.Pop() ' Get the next parameter (or tree) from the treestack.
        CurrentTopLevelTreeRoot.AddtoTree(val) ' Add this entry (or tree)to our top level working tree (this will be the left side of the operator)
        TreeStack.Push(CurrentTopLevelTreeRoot) ' Push the newly elongated tree back on the stack.
    End Sub

    ''' <summary>
    ''' Unknown names, including REGEX, MOD and __POS, get -10, which is below + and -. So in
    ''' X|__POS|1|+|1 the sum is built first and the position is 2.
    ''' </summary>
    Private Shared Function Priority(Input As String) As Short
        'Assign a priority to each operator
        Dim _Priority As Integer = -10
        Select Case Input
            Case "*", "/"
                _Priority = +10
            Case "+", "-"
                _Priority = +5
            Case ""
                _Priority = -10
            Case Else
                ' _Priority remains -10
        End Select
        Return _Priority
    End Function


    ''' <summary>
    ''' Any exception is returned as "". A parent that parses "" as a number then throws in turn, so
    ''' one failing node makes the whole result "".
    ''' </summary>
    Private Shared Function EvaluateAdvanced(T As Tree, AllowedExpressions As String) As String

        Try
            ' Roots not found in the operator list are leaves and return their text unchanged.
            If Array.IndexOf(AllowedExpressions.Split(","c), T.RootValueString) < 0 Then
                Return T.RootValueString

            Else
                Select Case T.RootValueString
                    Case "+"
                        Return (Long.Parse(EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions)) + Long.Parse(EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions))).ToString

                    Case "-"
                        Return (Long.Parse(EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions)) - Long.Parse(EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions))).ToString
                    Case "*"

                        Return (Long.Parse(EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions)) * Long.Parse(EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions))).ToString
                    Case "/"

                        ' In VB, / on Long values gives a Double, so 7|/|2 yields "3.5" (decimal
                        ' separator per current culture), and a zero divisor raises no exception.
                        Return CStr(Long.Parse(EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions)) / Long.Parse(EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions)))

                    Case "REGEXBOL"

                        ' The left operand is the text and the right one the pattern. The result
                        ' is "1" or "0", so it can be compared with a literal expected result.
                        If Regex.Match(EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions).ToString, EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions).ToString).Success Then
                            Return "1"
                        Else
                            Return "0"
                        End If

                    Case "REGEX"

                        Dim val As Match = Regex.Match(EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions).ToString, EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions).ToString)

                        If val.Success Then
                            Return val.Value
                        Else
                            Return ""
                        End If

                    Case "MOD"
                        ' VB converts the string operands to numbers, so "10" MOD "7" gives "3".
                        ' Non-numeric text throws and ends up as "".
                        Return ((EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions)) Mod (EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions))).ToString

                    Case "__POS"
                        ' The position is 1-based: "AB123" __POS 3 gives "1". A position outside
                        ' the text throws and ends up as "".
                        Return (EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions)).Substring((Long.Parse(EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions)) - 1), 1).ToString

                    Case "__ATN"
                        Return ATN(EvaluateAdvanced(T.Root.LeftNode.Value, AllowedExpressions), EvaluateAdvanced(T.Root.RightNode.Value, AllowedExpressions))

                End Select

            End If
        Catch ex As Exception
            Return ""
        End Try


        Return ""

    End Function

    ''' <summary>
    ''' Maps a letter to its number using a list such as "A=10,B=11,". A numeric InputValue is
    ''' returned unchanged. A numeric MappingValues is read as the ID of a property record whose
    ''' PropertyValue holds the list.
    ''' </summary>
    Private Shared Function ATN(InputValue As String, MappingValues As String)

        Dim _AllMappingValues As New List(Of DataEntities.SchemesPropertyRecord)
        Dim op As New SearchOptions
        Dim ATNValue As String
        Dim MappingValue As String
        Dim SearchCriteria As String
        Dim MappingValuesToValidate As String = MappingValues

        If IsNumeric(MappingValues) Then

            op.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.EqualsTo, MappingValues))


            Using db = New DBs.DBMain(False)
                _AllMappingValues = db.DB.SelectAll(Of DataEntities.SchemesPropertyRecord)(op)
            End Using

            ' If several records come back, the last one's list is used. If none come back, the
            ' numeric text itself remains the list.
            For Each val As DataEntities.SchemesPropertyRecord In _AllMappingValues
                MappingValuesToValidate = val.PropertyValue
            Next

        End If


        If IsNumeric(InputValue) Then
            Return InputValue
        End If


        SearchCriteria = InputValue.ToUpper + "="
        MappingValuesToValidate = MappingValuesToValidate.ToUpper
        If MappingValuesToValidate.IndexOf(SearchCriteria) < 0 Then Return ""

        ' The +2 skips the key and the "=", so keys are one character long. For input "b" in
        ' "A=10,B=11," this leaves "11,".
        MappingValue = MappingValuesToValidate.Substring(MappingValuesToValidate.IndexOf(SearchCriteria) + 2, (MappingValuesToValidate.Length - (MappingValuesToValidate.IndexOf(SearchCriteria) + 2)))

        ' The value must be followed by a comma, so the last entry needs a trailing one.
        ATNValue = MappingValue.Substring(0, MappingValue.IndexOf(","))

        Return (ATNValue)

    End Function

End Class
End Namespace
