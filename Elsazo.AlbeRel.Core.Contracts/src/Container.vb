' Mutable container description whose TS defaults to the local time at construction.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.ComponentModel
''' <summary>
''' Describes a Container.
''' </summary>
Public Class Container

    Public Sub New()
        TS = Now
    End Sub

    Public Property Number() As String
    Public Property ParentContainer() As String
    Public Property Comments() As String
    Public Property UserID() As String
    ''' <summary>
    ''' Nullable, so Nothing means no PrintGUID is set.
    ''' </summary>
    Public Property PrintGUID() As Guid?
    Public Property TS() As DateTime

End Class
