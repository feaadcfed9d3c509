Imports Elsazo.Core
Imports System.Data.Entity.Validation
Imports System.Collections.Generic
Imports System.Linq
Imports System.Data
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.Entity.Core
Imports System.Data.Entity.Core.Objects
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity.ModelConfiguration
Imports System.Transactions

Public Module ModelExtensionMethods
	''' <summary>
	''' Each helper call builds a new instance over the given model, and nothing is cached
	''' between calls.
	''' </summary>
	<System.Runtime.CompilerServices.Extension>
	Public Function PersonHelper(ByVal SysDataDal As SysDataModel) As PersonHelper

		Return New PersonHelper(SysDataDal)

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function PhoneHelper(ByVal SysDataDal As SysDataModel) As PhoneHelper

		Return New PhoneHelper(SysDataDal)

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function CountryHelper(ByVal SysDataDal As SysDataModel) As CountryHelper

		Return New CountryHelper(SysDataDal)

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function AddressHelper(ByVal SysDataDal As SysDataModel) As AddressHelper

		Return New AddressHelper(SysDataDal)

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function CompanyHelper(ByVal SysDataDal As SysDataModel) As CompanyHelper

		Return New CompanyHelper(SysDataDal)

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function CurrencyHelper(ByVal SysDataDal As SysDataModel) As CurrencyHelper

		Return New CurrencyHelper(SysDataDal)

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function SysData(ByVal DbContext As DbContext) As SysDataModel

		Return New SysDataModel(DbContext)

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function PortHelper(ByVal SysDataDal As SysDataModel) As PortHelper

		Return New PortHelper(SysDataDal)

	End Function

	''' <summary>
	''' These values are matched against SettingType in stored DbSetting rows, so renumbering
	''' them changes which rows are found.
	''' </summary>
	Public Enum SettingType As Byte
		EntityLevelSetting = 1
		CountryLevelSetting = 2
		UserLevelSetting = 3
	End Enum

	Private Function GenerateNewId(ByVal DbContext As DbContext,
								 ByVal TableName As String,
								 ByVal Retries As Short) As Integer

		Try

			Dim _customTransactionOptions As New TransactionOptions

			_customTransactionOptions.IsolationLevel = System.Transactions.IsolationLevel.Serializable

			' RequiresNew with Serializable commits the ID call on its own, outside any
			' transaction of the caller. A later rollback by the caller does not give the
			' number back.
			Using ts = New TransactionScope(TransactionScopeOption.RequiresNew, _customTransactionOptions)

				' This wraps the caller's ObjectContext without taking ownership (False), so
				' disposing db2 leaves the caller's context usable.
				Using db2 As New DbContext(DirectCast(DbContext, IObjectContextAdapter).ObjectContext, False)

					Dim TableNameParameter = New SqlParameter("TableName", TableName)
					Dim NextNewId = New SqlParameter("CurrentID", 0)
					NextNewId.Direction = ParameterDirection.Output
					db2.Database.ExecuteSqlCommand("dbo.udp_GetNewID @TableName,@CurrentID out", TableNameParameter, NextNewId)
					ts.Complete()
					Return NextNewId.Value

				End Using

			End Using

		Catch ex As System.Exception

			' This allows up to three retries after the first try, 500 ms apart, so four
			' attempts in all before the exception reaches the caller.
			If Retries < 3 Then
				System.Threading.Thread.Sleep(500)
				GenerateNewId = GenerateNewId(DbContext, TableName, Retries + 1)
			Else
				Throw ex
			End If

		End Try

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function GenerateNewId(ByVal DbContext As DbContext,
								 ByVal TableName As String) As Integer

		Return GenerateNewId(DbContext, TableName, 0)

	End Function

	<System.Runtime.CompilerServices.Extension>
	Function GetDbSetting(DbContext As DbContext, SettingType As SettingType, SettingKey As String, SettingID As Integer, Optional ReturnDefault As Boolean = True) As String

		Dim Settings = DbContext.Set(Of DbSetting)

		' And binds tighter than Or, so this matches the exact key, or the empty-key default
		' row when ReturnDefault is True. Sorting keys descending puts the exact key before
		' the empty one, so the specific row wins over the default.
		Dim Setting = Settings.Where(Function(s) s.SettingType = SettingType And
				  s.SettingID = SettingID And
				  (
					s.SettingKey = SettingKey Or s.SettingKey = String.Empty And ReturnDefault
				  )).OrderByDescending(Function(s) s.SettingKey).FirstOrDefault
		' When no row matches, the result is an empty string rather than Nothing.
		GetDbSetting = String.Empty
		If Not Setting Is Nothing Then
			GetDbSetting = Setting.Value
		End If

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Function GetDbSettingNewStackNumber(DbContext As DbContext,
											 SettingType As SettingType,
											 SettingKey As String,
											 SettingID As Integer,
											 Optional StartAt As Integer = 1,
											 Optional ResetAt As Integer = 0,
											 Optional ReturnDefault As Boolean = True) As Long

		' When no keyed row exists and none is seeded from a default row, nothing is stored and 0 comes back.
		Dim SettingValue As String = "0"

		Dim _customTransactionOptions As New TransactionOptions

		_customTransactionOptions.IsolationLevel = System.Transactions.IsolationLevel.Serializable

		' Read and increment run in one serializable, independent transaction, so two callers
		' cannot both read and return the same value.
		Using ts = New TransactionScope(TransactionScopeOption.RequiresNew, _customTransactionOptions)

			' A second object context over the caller's connection tracks only the setting rows, so
			' its saves store none of the caller's pending changes.
			Using db2 As New DbContext(New ObjectContext(DirectCast(DbContext, IObjectContextAdapter).ObjectContext.Connection), True)

				Dim DbSettings = db2.Set(Of DbSetting).Where(Function(s) s.SettingType = SettingType And
				  (
				  s.SettingID = SettingID
				  ) _
				  And
				  (
					s.SettingKey = SettingKey
				  )
				 ).ToList()

				If DbSettings.Count > 0 Then

					SettingValue = DbSettings.FirstOrDefault.Value

				End If

				' On first use of a key, the empty-key row acts as the template. Its value
				' plus one seeds the new keyed row and is returned; for example, a default of
				' 100 stores and returns 101. Nothing is stored unless exactly one default row
				' exists.
				If DbSettings.Count = 0 And ReturnDefault Then

					Dim DefaultRows = db2.Set(Of DbSetting).Where(Function(s) s.SettingType = SettingType And
				  (
				  s.SettingID = SettingID
				  ) _
				  And
				  (
					s.SettingKey = String.Empty And ReturnDefault
				  )).ToList()

					If DefaultRows.Count = 1 Then

						SettingValue = CInt(DefaultRows.FirstOrDefault.Value) + 1

						db2.Set(Of DbSetting).Add(New DbSetting With {
						.SettingType = SettingType,
						.SettingKey = SettingKey,
						.SettingID = SettingID,
						.Value = CInt(DefaultRows.FirstOrDefault.Value) + 1,
						.ControlType = DefaultRows.FirstOrDefault.ControlType,
						.CreatedBy = "System Generated",
						.ModifiedBy = "System Generated",
						.ModifiedDate = Now,
						.TS = Now
						})
						db2.SaveChanges()

					End If

				ElseIf DbSettings.Count = 1 Then

					Dim KeyedRows = db2.Set(Of DbSetting).Where(Function(s) s.SettingType = SettingType And
				  (
				  s.SettingID = SettingID
				  ) _
				  And
				  (
					s.SettingKey = SettingKey
				  ))

					' This wraps around: with StartAt 1 and ResetAt 999, a stored 999 becomes
					' 1, while otherwise 41 becomes 42. The number returned is always the one
					' just stored.
					If ResetAt > 0 And ResetAt = CInt(SettingValue) Then

						KeyedRows.FirstOrDefault.Value = StartAt

						SettingValue = KeyedRows.FirstOrDefault.Value
						db2.SaveChanges()

					Else

						KeyedRows.FirstOrDefault.Value = CInt(DbSettings.FirstOrDefault.Value) + 1

						SettingValue = KeyedRows.FirstOrDefault.Value
						db2.SaveChanges()

					End If

				End If

				ts.Complete()
				GetDbSettingNewStackNumber = SettingValue

			End Using

		End Using

	End Function

	<System.Runtime.CompilerServices.Extension>
	Public Sub SaveAuditedChanges(ByVal DbContext As DbContext, ByVal UserId As String)

		Dim Factory = New AuditTrailFactory(DbContext)

		Dim Audit As AuditTrail = Nothing

		' Add the many to many non foreign key table changes to the audit list, since there's no entity
		' available for these tables

		' Added many to many. When we retrieve relationship states, identify that the second key entry of
		' our tuple (item 2) contains the KeyValues to be associated with the trail
		For Each KeyTuple As Tuple(Of EntityKey, Tuple(Of Object, Object)) In GetAddedRelationships(DbContext)

			Audit = Factory.GetAudit(KeyTuple.Item1, KeyTuple.Item2, EntityState.Added)
			Audit.UserId = UserId
			DbContext.Set(Of AuditTrail).Add(Audit)

		Next

		' Deleted many to many
		For Each KeyTuple As Tuple(Of EntityKey, Tuple(Of Object, Object)) In GetDeletedRelationships(DbContext)

			Audit = Factory.GetAudit(KeyTuple.Item1, KeyTuple.Item2, EntityState.Deleted)
			Audit.UserId = UserId
			DbContext.Set(Of AuditTrail).Add(Audit)

		Next

		' This query is deferred and runs in the loop below, after the relationship audits
		' above were added, which is why AuditTrail entities must be skipped.
		Dim UpdatedEntries = From ut As System.Data.Entity.Infrastructure.DbEntityEntry In DbContext.ChangeTracker.Entries Where ut.State = EntityState.Added OrElse ut.State = EntityState.Deleted OrElse ut.State = EntityState.Modified

		' Audits for changed entities are built before the save below, because afterwards EF
		' marks entries Unchanged and resets original values. Only the keys of inserted rows
		' are filled in after the save.
		Dim Audits As New List(Of AuditTrail)

		Dim Entries As New List(Of DbEntityEntry)

		' Process audits for CUD
		For Each Entry In UpdatedEntries

			' Do not audit this entity if it's an audit trail itself
			If TypeOf Entry.Entity Is AuditTrail Then
				Continue For
			End If

			' The audit and its entry are added only after the skip, so both lists stay the
			' same length and index-aligned.
			Audit = Factory.GetAudit(Entry)
			Audits.Add(Audit)

			' Cache the entity for later key retrieval. Deleted entities do not need this information.
			' Note that this entity reference will only be useful for added entities.
			Entries.Add(Entry)

		Next

		' Save current changes and cascade to associated tables. This will generate DB-assigned
		' keys for previously-added entities for use in generating foreign keys in the audits list
		DbContext.SaveChanges()

		If Audits.Count > 0 Then

			' Loop with an index to associate the entry containing the key (object) with the corresponding
			' audit entry (for retrieving the key). The indexes of both lists will match.
			Dim index As Integer = 0
			For Each Audit In Audits

				' Update added entity audits with their keys
				If Audit.Action = AuditActions.I.ToString Then
					' Only inserts need this, since their database-generated keys exist only
					' after the first save.
					Audit.EntityKey = Factory.GetKeyValue(Entries(index))
				End If

				Audit.UserId = UserId
				DbContext.Set(Of AuditTrail).Add(Audit)

				' Increment the index to paraellel the next entity in the list
				index += 1

			Next
			' The save that follows is separate from the data save. If it fails, the data
			' changes are already stored without these audit rows.
			Audits.Clear()

			' Save audit entries
			DbContext.SaveChanges()

		End If

	End Sub

	<System.Runtime.CompilerServices.Extension>
	Private Function GetAddedRelationships(ByVal context As System.Data.Entity.DbContext) As IEnumerable(Of Tuple(Of EntityKey, Tuple(Of Object, Object)))

		Return context.GetRelationships(EntityState.Added, Function(e, i) e.CurrentValues(i))

	End Function

	<System.Runtime.CompilerServices.Extension>
	Private Function GetDeletedRelationships(ByVal context As System.Data.Entity.DbContext) As IEnumerable(Of Tuple(Of EntityKey, Tuple(Of Object, Object)))

		' Deleted relationship entries must be read through OriginalValues, because EF throws
		' when current values of a deleted entry are read.
		Return context.GetRelationships(EntityState.Deleted, Function(e, i) e.OriginalValues(i))

	End Function

	<System.Runtime.CompilerServices.Extension>
	Private Function GetRelationships(ByVal context As System.Data.Entity.DbContext,
																	  ByVal relationshipState As EntityState,
																	  ByVal getValue As Func(Of ObjectStateEntry, Integer, Object)) As IEnumerable(Of Tuple(Of EntityKey, Tuple(Of Object, Object)))

		' Changes made only through navigation properties appear as relationship entries only
		' after DetectChanges has run.
		context.ChangeTracker.DetectChanges()

		Dim objectContext = DirectCast(context, IObjectContextAdapter).ObjectContext
		' Relationship entries hold the two end keys as values 0 and 1. Value 0 becomes the
		' trail key, and both ends are resolved to objects for the audit. GetObjectByKey can
		' query the database when an end is not already tracked.
		Return objectContext.ObjectStateManager.GetObjectStateEntries(relationshipState).Where(Function(e) e.IsRelationship).[Select](Function(e) Tuple.Create(DirectCast(getValue(e, 0), EntityKey), Tuple.Create(objectContext.GetObjectByKey(getValue(e, 0)), objectContext.GetObjectByKey(getValue(e, 1)))))
	End Function

	<System.Runtime.CompilerServices.Extension>
	Function SearchAuditTrail(ByVal DbContext As DbContext,
											 ByVal SearchQuery As SearchQuery,
											 ByVal Optional OrderByList As IEnumerable(Of OrderByOptions) = Nothing,
											 ByVal Optional PageSize As Integer = 0,
											 ByVal Optional PageIndex As Integer = 0) As IEnumerable(Of AuditTrail)

		Return DbContext.Set(Of AuditTrail).Search(SearchQuery, OrderByList, PageSize, PageIndex)

	End Function

	''' <summary>
	''' This follows the same steps and order as SaveAuditedChanges. Each save is awaited, so
	''' the audit save never overlaps the data save.
	''' </summary>
	<System.Runtime.CompilerServices.Extension>
	Public Async Function SaveAuditedChangesAsync(ByVal DbContext As DbContext, ByVal UserId As String) As Task

		Dim Factory = New AuditTrailFactory(DbContext)

		Dim Audit As AuditTrail = Nothing

		' Add the many to many non foreign key table changes to the audit list, since there's no entity
		' available for these tables

		' Added many to many. When we retrieve relationship states, identify that the second key entry of
		' our tuple (item 2) contains the KeyValues to be associated with the trail
		For Each KeyTuple As Tuple(Of EntityKey, Tuple(Of Object, Object)) In GetAddedRelationships(DbContext)

			Audit = Factory.GetAudit(KeyTuple.Item1, KeyTuple.Item2, EntityState.Added)
			Audit.UserId = UserId
			DbContext.Set(Of AuditTrail).Add(Audit)

		Next

		' Deleted many to many
		For Each KeyTuple As Tuple(Of EntityKey, Tuple(Of Object, Object)) In GetDeletedRelationships(DbContext)

			Audit = Factory.GetAudit(KeyTuple.Item1, KeyTuple.Item2, EntityState.Deleted)
			Audit.UserId = UserId
			DbContext.Set(Of AuditTrail).Add(Audit)

		Next


		Dim UpdatedEntries = From ut As System.Data.Entity.Infrastructure.DbEntityEntry In DbContext.ChangeTracker.Entries Where ut.State = EntityState.Added OrElse ut.State = EntityState.Deleted OrElse ut.State = EntityState.Modified

		Dim Audits As New List(Of AuditTrail)

		Dim Entries As New List(Of DbEntityEntry)

		' Process audits for CUD
		For Each Entry In UpdatedEntries

			' Do not audit this entity if it's an audit trail itself
			If TypeOf Entry.Entity Is AuditTrail Then
				Continue For
			End If

			Audit = Factory.GetAudit(Entry)
			Audits.Add(Audit)

			' Cache the entity for later key retrieval. Deleted entities do not need this information.
			' Note that this entity reference will only be useful for added entities.
			Entries.Add(Entry)

		Next

		' Save current changes and cascade to associated tables. This will generate DB-assigned
		' keys for previously-added entities for use in generating foreign keys in the audits list
		Await DbContext.SaveChangesAsync()

		' Loop with an index to associate the entry containing the key (object) with the corresponding
		' audit entry (for retrieving the key). The indexes of both lists will match.
		If Audits.Count > 0 Then

			Dim index As Integer = 0
			For Each Audit In Audits

				' Update added entity audits with their keys
				If Audit.Action = AuditActions.I.ToString Then
					Audit.EntityKey = Factory.GetKeyValue(Entries(index))
				End If

				Audit.UserId = UserId
				DbContext.Set(Of AuditTrail).Add(Audit)

				' Increment the index to paraellel the next entity in the list
				index += 1

			Next
			Audits.Clear()

			' Save audit entries
			Await DbContext.SaveChangesAsync()

		End If

	End Function

End Module
