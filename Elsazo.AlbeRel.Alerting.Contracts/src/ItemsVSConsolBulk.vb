' Data record tying an item number to a consol through ConsolGuid, with optional pieces and a
' timestamp.
Imports System.ServiceModel
Imports System

Public Class ItemsVSConsolBulk 
	Property ID As Integer
	Property Number As String
	Property Category as String
	Property ConsolGuid as Guid
	Property Pieces As Short?
	Property TS As DateTime
	Property ItemNumber As String
	Property AWBOrigin As String
	Property ProductGroup As String
End Class 
