Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Imports System.Linq
Imports System.Xml.Serialization
Imports SEC = System.Collections.ObjectModel
Imports System.Reflection
Imports System.Runtime.CompilerServices

''' <summary>
''' Provides useful methods to process objects.
''' </summary>
Public Class ObjectHelper

    ''' <summary>
    ''' Creates a replica object from the input object. Useful for creating viewmodels from models because
    ''' output serializer may choke on certain objects.
    ''' </summary>
    Public Shared Function Clone(Of T As {Class, New})(ByVal ObjectToBeCloned As T) As T
        Return CType(ObjectHelper.Clone(ObjectToBeCloned, GetType(T)), T)
    End Function

    ''' <summary>
    ''' Clones an Object to the type of the object passed in.
    ''' </summary>
    Public Shared Function Clone(ByVal ObjectToBeCloned As Object) As Object
        Return ObjectHelper.Clone(ObjectToBeCloned, ObjectToBeCloned.GetType())
    End Function

    ''' <summary>
    ''' Creates a replica object from the input object. Useful for creating viewmodels from models because
    ''' output serializer may choke on certain objects.
    ''' </summary>
    Public Shared Function Clone(ByVal ObjectToBeCloned As Object, ByVal TargetObjectType As Type) As Object
        Dim propsX As PropertyInfo() = TargetObjectType.GetProperties()
        Dim newTargetObject As Object = Activator.CreateInstance(TargetObjectType)
        Dim sourceProps As PropertyInfo() = ObjectToBeCloned.GetType().GetProperties()
        For Each prop In propsX
            Dim TargetObjectProperty As PropertyInfo
            For Each TargetObjectProperty In sourceProps
                If (TargetObjectProperty.Name.Equals(prop.Name, StringComparison.InvariantCultureIgnoreCase) AndAlso TargetObjectProperty.CanRead AndAlso prop.CanWrite) Then
                    prop.SetValue(newTargetObject, TargetObjectProperty.GetValue(ObjectToBeCloned, Nothing), Nothing)
                    Exit For
                End If
            Next
        Next
        Return newTargetObject
    End Function

    ''' <summary>
    ''' Converts an object to the target type.
    ''' </summary>
    Public Shared Function ConvertObjectToType(ByVal TargetObject As Object, ByVal TargetType As Type) As Object
        If TargetObject Is Nothing Then Return Nothing

        Dim CurrentType As Type = TargetObject.GetType()

        Select Case True
            Case CurrentType Is TargetType
                Return TargetObject
            Case TargetType Is GetType(Boolean), TargetType Is GetType(Boolean?)
                Return CBool(TargetObject)
            Case TargetType Is GetType(Long), TargetType Is GetType(Long?)
                Return CLng(TargetObject)
            Case TargetType Is GetType(Integer), TargetType Is GetType(Integer?)
                Return CInt(TargetObject)
            Case TargetType Is GetType(Double), TargetType Is GetType(Double?)
                Return CDbl(TargetObject)
            Case TargetType Is GetType(Short), TargetType Is GetType(Short?)
                Return CShort(TargetObject)
            Case TargetType Is GetType(Byte), TargetType Is GetType(Byte?)
                Return CByte(TargetObject)
            Case TargetType Is GetType(DateTime), TargetType Is GetType(DateTime?)
                Return DateTime.Parse(CStr(TargetObject))
            Case TargetType Is GetType(Date), TargetType Is GetType(Date?)
                Return DateTime.Parse(CStr(TargetObject))
            Case TargetType Is GetType(Decimal), TargetType Is GetType(Decimal?)
                Return CDec(TargetObject)
            Case TargetType Is GetType(Guid), TargetType Is GetType(Guid?)
                If (TargetObject.GetType() Is GetType(String)) Then
                    Return New Guid(CStr(TargetObject))
                ElseIf (TargetObject.GetType() Is GetType(Guid)) Then
                    Return CType(TargetObject, Guid)
                Else
                    Return Nothing
                End If
            Case Else
                Throw New Exception("Unsupported type conversion.")
        End Select

    End Function

    ''' <summary>
    ''' Converts an input value to empty string if it is DBNull.
    ''' </summary>
    <Obsolete("This is for COM, use 'is nothing' to check for nullability.", True)> _
    Public Shared Function DBNullToEmptyString(ByVal DBData As Object) As String
        If IsDBNull(DBData) Then Return String.Empty
        Return CStr(DBData)
    End Function

    ''' <summary>
    ''' Converts an input value to 0 if it is DBNull.
    ''' </summary>
    <Obsolete("This is for COM, use 'is nothing' to check for nullability.", True)> _
    Public Shared Function DBNullToZero(ByVal DBData As Object) As Double
        If IsDBNull(DBData) Then Return 0
        Return CDbl(DBData)
    End Function

End Class
