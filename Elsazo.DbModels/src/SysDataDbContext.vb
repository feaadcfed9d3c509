Imports System.Data.Entity

Friend Class SysDataDbContext
    Inherits DbContext
    Sub New(ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub
    Shared Sub New()
        ' Passing Nothing turns off Entity Framework database initialization, so the schema must
        ' already exist and is never created or migrated.
        Database.SetInitializer(Of SysDataDbContext)(Nothing)
    End Sub
    Protected Overrides Sub OnModelCreating(modelBuilder As System.Data.Entity.DbModelBuilder)
        MyBase.OnModelCreating(modelBuilder)
        ' Entity mappings come from Models.BuildSysDataModel, called after the base setup.
        Models.BuildSysDataModel(modelBuilder)
    End Sub
End Class
