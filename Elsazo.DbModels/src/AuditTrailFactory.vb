Imports System.Data.Entity
Imports System.Data.Entity.Core
Imports System.Data.Entity.Core.Objects
Imports System.Data.Entity.Infrastructure

''' <summary>
''' Builds the AuditTrail rows that SaveAuditedChanges stores: one per added, changed or deleted
''' entity, and one per added or removed many-to-many link. Keys and values are written as
''' "Name=Value" pairs joined by "; ". UserId is left for the caller.
''' </summary>
Public Class AuditTrailFactory
    Private ReadOnly _context As DbContext

    Public Sub New(DbContext As DbContext)
        _context = DbContext
    End Sub

    Private ReadOnly Property ObjectContext As ObjectContext
        Get
            Return DirectCast(_context, IObjectContextAdapter).ObjectContext
        End Get
    End Property

    ''' <summary>
    ''' An added entity has no database key yet; SaveAuditedChanges fills EntityKey after the save.
    ''' </summary>
    Public Function GetAudit(Entry As DbEntityEntry) As AuditTrail
        Dim Audit As New AuditTrail With {
            .EntityName = ObjectContext.GetObjectType(Entry.Entity.GetType).Name,
            .TS = Now
        }
        Select Case Entry.State
            Case EntityState.Added
                Audit.Action = AuditActions.I.ToString
                Audit.NewData = ValuesText(Entry.CurrentValues)
            Case EntityState.Deleted
                Audit.Action = AuditActions.D.ToString
                Audit.EntityKey = GetKeyValue(Entry)
                Audit.OldData = ValuesText(Entry.OriginalValues)
            Case Else
                Audit.Action = AuditActions.U.ToString
                Audit.EntityKey = GetKeyValue(Entry)
                Audit.OldData = ValuesText(Entry.OriginalValues)
                Audit.NewData = ValuesText(Entry.CurrentValues)
        End Select
        Return Audit
    End Function

    ''' <summary>
    ''' A link between two entities: the name is the two entity types, the key the first end's
    ''' key, and the data (new for an added link, old for a removed one) the keys of both ends.
    ''' </summary>
    Public Function GetAudit(Key As EntityKey, Ends As Tuple(Of Object, Object), State As EntityState) As AuditTrail
        Dim Data As String = String.Concat(EndText(Ends.Item1), " | ", EndText(Ends.Item2))
        Dim Audit As New AuditTrail With {
            .EntityName = String.Concat(ObjectContext.GetObjectType(Ends.Item1.GetType).Name, "-", ObjectContext.GetObjectType(Ends.Item2.GetType).Name),
            .EntityKey = KeyText(Key),
            .Action = If(State = EntityState.Deleted, AuditActions.D, AuditActions.I).ToString,
            .TS = Now
        }
        If State = EntityState.Deleted Then Audit.OldData = Data Else Audit.NewData = Data
        Return Audit
    End Function

    Public Function GetKeyValue(Entry As DbEntityEntry) As String
        Return KeyText(ObjectContext.ObjectStateManager.GetObjectStateEntry(Entry.Entity).EntityKey)
    End Function

    Private Function EndText(Entity As Object) As String
        Dim StateEntry As ObjectStateEntry = Nothing
        If Entity IsNot Nothing AndAlso ObjectContext.ObjectStateManager.TryGetObjectStateEntry(Entity, StateEntry) Then
            Return KeyText(StateEntry.EntityKey)
        End If
        Return String.Empty
    End Function

    Private Shared Function KeyText(Key As EntityKey) As String
        If Key Is Nothing OrElse Key.EntityKeyValues Is Nothing Then Return String.Empty
        Return String.Join("; ", Key.EntityKeyValues.Select(Function(o) String.Concat(o.Key, "=", o.Value)))
    End Function

    Private Shared Function ValuesText(Values As DbPropertyValues) As String
        Return String.Join("; ", Values.PropertyNames.Select(Function(o) String.Concat(o, "=", Values(o))))
    End Function

End Class
