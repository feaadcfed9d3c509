''' <summary>
''' The systems a record can come from. ClickToShip is 21, the source ID that the web services give
''' every waybill the desktop program manifests (Service_6_0 and Helpers in 015 write it as 21).
''' </summary>
Public Enum Source
    ClickToShip = 21
End Enum
