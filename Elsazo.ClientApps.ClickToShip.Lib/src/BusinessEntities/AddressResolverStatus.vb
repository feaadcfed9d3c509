' Result codes for resolving an address: Success, or why the country, zip code, entity, city or
' state failed, or missing data. Each member is serialised under the number given in its
' EnumMember value.
Namespace BusinessEntities

<Runtime.Serialization.DataContract()>
Public Enum AddressResolverStatus
    <Runtime.Serialization.EnumMember(Value:="0")> Success
    <Runtime.Serialization.EnumMember(Value:="1")> InvalidCountry
    <Runtime.Serialization.EnumMember(Value:="2")> InvalidZipCode
    <Runtime.Serialization.EnumMember(Value:="3")> InvalidEntityCode
    <Runtime.Serialization.EnumMember(Value:="4")> InvalidEntityID
    <Runtime.Serialization.EnumMember(Value:="5")> EntityCodeIsRequired
    <Runtime.Serialization.EnumMember(Value:="6")> InvalidCityName
    <Runtime.Serialization.EnumMember(Value:="7")> CityNameIsRequired
    <Runtime.Serialization.EnumMember(Value:="8")> StateNameIsRequired
    <Runtime.Serialization.EnumMember(Value:="9")> InvalidStateName
    <Runtime.Serialization.EnumMember(Value:="10")> MissingData
End Enum

End Namespace
