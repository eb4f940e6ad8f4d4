Imports System.Xml.Serialization
Imports System.Xml.Schema

''' <summary>
''' Reference to an attached document; its fields are written as child elements in declaration
''' order.
''' </summary>
Public Class TPJReference

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Support As TPJReferenceSupport

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public IdUnique As Base_Alphanum50

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public NomPJ As Base_Texte100
End Class

Public Class TPJReferenceSupport

    <XmlAttributeAttribute()> _
    Public V As TPJReferenceSupportV
End Class
