' One part of the partial Models class, holding only a private constructor.
Imports System.Data.Entity
Imports System.Data.Entity.ModelConfiguration.Conventions
Imports System.Data.Entity.Infrastructure

Partial Public Class Models


    ''' <summary>
    ''' Being private, this blocks creating Models from outside the class.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
