' Holds one customer setting, with its type and control type as bytes and the owning entity and
' customer ID. It also has a setting ID, name, description, value, and fields for who created or
' modified it and when.
Imports System

Public Class SystemCustomerSetting
    
     Public Property SettingType As Byte
 
     Public Property Entity As String
 
     Public Property CustomerID As Integer
 
     Public Property SettingID As Integer
 
     Public Property Name As String
 
     Public Property Description As String
 
     Public Property ControlType As Byte

     ''' <summary>
     ''' Stored as a String whatever ControlType says, so any conversion happens outside this class.
     ''' </summary>
     Public Property Value As String
 
     Public Property ModifiedBy As String
 
     Public Property CreatedBy As String
 
     Public Property ModifiedDate As Date
 
     Public Property TS As Date

 End Class
