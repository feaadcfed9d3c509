Imports System.Reflection
Imports System.Runtime.CompilerServices

''' <summary>
''' Copies values into an entity from another object or from a data row, property by property.
''' </summary>
Public Module EntityExtensions

    ''' <summary>
    ''' Sets each writable property of Target from the readable property of Source with the same
    ''' name and an assignable type, and returns Target. Other properties keep their values.
    ''' </summary>
    <Extension()>
    Public Function CopyFromEntity(Of T)(ByVal Target As T, ByVal Source As Object) As T
        For Each TargetProperty As PropertyInfo In Target.GetType.GetProperties
            If Not TargetProperty.CanWrite Then Continue For
            Dim SourceProperty As PropertyInfo = Source.GetType.GetProperty(TargetProperty.Name)
            If SourceProperty IsNot Nothing AndAlso SourceProperty.CanRead AndAlso
                TargetProperty.PropertyType.IsAssignableFrom(SourceProperty.PropertyType) Then
                TargetProperty.SetValue(Target, SourceProperty.GetValue(Source, Nothing), Nothing)
            End If
        Next
        Return Target
    End Function

    ''' <summary>
    ''' Sets each property from the column of the current row that it maps to (its ColumnInfo
    ''' name, else its own name, ignoring case). NULL columns leave the property as it is.
    ''' </summary>
    <Extension()>
    Public Sub Initialize(Of T)(ByVal Entity As T, ByVal Record As IDataRecord)
        Dim Properties() As PropertyInfo = Entity.GetType.GetProperties
        For i As Integer = 0 To Record.FieldCount - 1
            If Record.IsDBNull(i) Then Continue For
            For Each Prop As PropertyInfo In Properties
                Dim Column As ColumnInfo = Prop.GetCustomAttributes(GetType(ColumnInfo), False).FirstOrDefault
                Dim ColumnName As String = If(Column Is Nothing, Prop.Name, Column.ColumnName)
                If Prop.CanWrite AndAlso ColumnName.Equals(Record.GetName(i), StringComparison.InvariantCultureIgnoreCase) Then
                    Prop.SetValue(Entity, Record.GetValue(i), Nothing)
                    Exit For
                End If
            Next
        Next
    End Sub

End Module
