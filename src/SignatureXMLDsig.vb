' Declares serializer shapes for parts of an XML signature: transforms, manifests, signature
' properties and several key-information placeholders. Each XmlRoot attribute puts its root
' element in no namespace. The classes with no members serialize as empty elements. When reading,
' any child content of those elements is skipped, because the serializer has no field to put it
' in.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Schema

<System.Xml.Serialization.XmlRootAttribute("Transforms", Namespace:="", IsNullable:=False)> _
Public Class TransformsType

    <System.Xml.Serialization.XmlElementAttribute("Transform")> _
    Public Transform() As TransformType
End Class

<System.Xml.Serialization.XmlRootAttribute("Manifest", Namespace:="", IsNullable:=False)> _
Public Class ManifestType

    <System.Xml.Serialization.XmlElementAttribute("Reference")> _
    Public Reference() As ReferenceType

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
End Class

<System.Xml.Serialization.XmlRootAttribute("SignatureProperties", Namespace:="", IsNullable:=False)> _
Public Class SignaturePropertiesType

    <System.Xml.Serialization.XmlElementAttribute("SignatureProperty")> _
    Public SignatureProperty() As SignaturePropertyType

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
End Class

<System.Xml.Serialization.XmlRootAttribute("SignatureProperty", Namespace:="", IsNullable:=False)> _
Public Class SignaturePropertyType

    ''' <summary>
    ''' Together with Text, this field takes mixed content. Every child element, whatever its name
    ''' or namespace, goes into Items, and the text nodes go into Text as separate strings. Because
    ''' the two arrays are filled separately, the original interleaving of text and elements is not
    ''' kept.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Items() As System.Xml.XmlElement

    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Text() As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Target As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
End Class

<System.Xml.Serialization.XmlRootAttribute("Transform", Namespace:="", IsNullable:=False)> _
Public Class TransformType
End Class

<System.Xml.Serialization.XmlRootAttribute("Object", Namespace:="", IsNullable:=False)> _
Public Class ObjectType
End Class

<System.Xml.Serialization.XmlRootAttribute("X509Data", Namespace:="", IsNullable:=False)> _
Public Class X509DataType
End Class

<System.Xml.Serialization.XmlRootAttribute("PGPData", Namespace:="", IsNullable:=False)> _
Public Class PGPDataType
End Class

<System.Xml.Serialization.XmlRootAttribute("KeyValue", Namespace:="", IsNullable:=False)> _
Public Class KeyValueType
End Class

<System.Xml.Serialization.XmlRootAttribute("RetrievalMethod", Namespace:="", IsNullable:=False)> _
Public Class RetrievalMethodType
End Class

<System.Xml.Serialization.XmlRootAttribute("SPKIData", Namespace:="", IsNullable:=False)> _
Public Class SPKIDataType
End Class
