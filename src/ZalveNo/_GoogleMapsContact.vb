Imports System.Runtime.Serialization

Namespace ZalveNo

''' <summary>
''' Each property is serialized as its own element named after the property, under the DataContract
''' namespace "Z", so renaming a property or the namespace stops earlier saved contacts from
''' loading.
''' </summary>
<System.Reflection.Obfuscation(ApplyToMembers:=True)>
<DataContract(Namespace:="Z")>
Public Class _GoogleMapsContact
    <DataMember()>
    Public Property Address As String
    <DataMember()>
    Public Property City As String
    <DataMember()>
    Public Property Country As String
    <DataMember()>
    Public Property Name As String
    <DataMember()>
    Public Property Phone As String
    <DataMember()>
    Public Property Website As String
    <DataMember()>
    Public Property Category As String
End Class

End Namespace
