' Declares the XmlSerializer classes for the PJ block and for references to it from elsewhere. A
' TPES_PJs holds a header with IdVer, then a list of TPES_PJsPJ. Each TPES_PJsPJ wraps its file
' content, its identification fields and any number of TPES_RefCompta links. TPJReference reuses
' the IdUnique and NomPJ element shapes but carries no content. Every element is written
' unqualified, so it has no namespace prefix, and members left Nothing are left out of the output.
Imports System.Xml.Serialization
Imports System.Xml.Schema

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

''' <summary>
''' The attachments block: its header, then one PJ element per attachment with no wrapper.
''' </summary>
Public Class TPES_PJs

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public EnTetePES_PJ As TPES_PJsEnTetePES_PJ

    ''' <summary>
    ''' Each item is written as its own PJ element after EnTetePES. A Nothing or empty array writes
    ''' no PJ elements, and reading a block that has none leaves this field Nothing rather than an
    ''' empty array.
    ''' </summary>
    <XmlElementAttribute("PJ", Form:=XmlSchemaForm.Unqualified)> _
    Public PJ() As TPES_PJsPJ
End Class

Public Class TPES_PJsEnTetePES_PJ

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public IdVer As Base_Num2
End Class

Public Class TPES_PJsPJ

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Contenu As TPES_PJContenu

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public IdUnique As Base_Alphanum50

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public NomPJ As Base_Texte100

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public TypePJ As Base_Alphanum3

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Description As Base_Texte250

    ''' <summary>
    ''' The same repeated-element rule applies here: three links produce three RefCompta elements,
    ''' placed after Description.
    ''' </summary>
    <XmlElementAttribute("RefCompta", Form:=XmlSchemaForm.Unqualified)> _
    Public RefCompta() As TPES_RefCompta
End Class

Public Class TPES_PJContenu

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Fichier As TPES_PJContenuFichier
End Class

''' <summary>
''' The file's bytes are written as base64 text inside Fichier, its MIME type as an attribute.
''' </summary>
Public Class TPES_PJContenuFichier

    <XmlAttributeAttribute()> _
    Public MIMEType As String

    ''' <summary>
    ''' The serializer does the encoding and decoding itself, so callers put the raw file bytes
    ''' here, not encoded text.
    ''' </summary>
    <XmlTextAttribute(DataType:="base64Binary")> _
    Public Value() As Byte
End Class

Public Class TPES_RefCompta

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Domaine As TDomaine

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Exercice As Base_Annee

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public TypeObjet As Base_Num2

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Identifiant As Base_Alphanum20
End Class

Public Class TDomaine

    <XmlAttributeAttribute()> _
    Public V As TDomaineV
End Class
