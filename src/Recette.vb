' Defines the serialization shapes for a piece and its lines. TBlocPiece carries the piece's
' header elements and any PJRef references. TLigneDePiece groups one TBlocLignePiece with repeated
' Tiers and Recouvrement elements. The small wrapper classes shown here hold their value only as a
' V attribute on an otherwise empty element. Elements are written in field declaration order, so
' moving a field changes where its element appears in the output.
Imports System.Xml.Serialization
Imports System.Xml.Schema

Public Class TBlocLignePiece

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public InfoLignePiece As TInfoLignePiece

    ''' <summary>
    ''' Item is a choice between two elements. The serializer picks the element name from the
    ''' runtime type: InfoPrelevementSEPA for a TBlocLignePieceInfoPrelevementSEPA and
    ''' InfoPrelevement for a TBlocLignePieceInfoPrelevement. Assigning any other type makes
    ''' serialization fail. On reading, the element name decides which of the two types is created.
    ''' </summary>
    <XmlElementAttribute("InfoPrelevementSEPA", GetType(TBlocLignePieceInfoPrelevementSEPA), Form:=XmlSchemaForm.Unqualified), _
     XmlElementAttribute("InfoPrelevement", GetType(TBlocLignePieceInfoPrelevement), Form:=XmlSchemaForm.Unqualified)> _
    Public Item As Object

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public InfoAssure As TInfoAssure

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public RattachPiece As TRattachPiece

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public LiensIdent As TLiensIdent
End Class

Public Class TLigneDePiece

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public BlocLignePiece As TBlocLignePiece

    <XmlElementAttribute("Tiers", Form:=XmlSchemaForm.Unqualified)> _
    Public Tiers() As TTiers

    <XmlElementAttribute("Recouvrement", Form:=XmlSchemaForm.Unqualified)> _
    Public Recouvrement() As TRecouvrement
End Class

''' <summary>
''' V is a plain string, so nothing in this class limits its length or content. An instance with V
''' set to "7" is written as an empty element with the attribute V="7".
''' </summary>
Public Class Base_Alphanum1

    <XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Num1

    <XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Num15

    <XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class TTypEdition

    <XmlAttributeAttribute()> _
    Public V As TTypEditionV
End Class

Public Class TNatPce

    <XmlAttributeAttribute()> _
    Public V As TNatPceV
End Class

Public Class TTypPce

    <XmlAttributeAttribute()> _
    Public V As TTypPceV
End Class

Public Class TBlocPiece

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public CodServ As Base_Texte10

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Affect As Base_Texte10

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public IdPce As Base_Num13

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public TypPce As TTypPce

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public NatPce As TNatPce

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public IdRol As Base_Num7

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public DteAsp As Base_Date

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Edition As TTypEdition

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public ObjPce As Base_Texte160

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public DebFact As Base_Date

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public FinFact As Base_Date

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public NumDette As Base_Num15

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Per As Base_Num1

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Cle1 As Base_Num1

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Cle2 As Base_Alphanum1

    ''' <summary>
    ''' Each reference becomes a separate PJRef element at the end of the piece block.
    ''' </summary>
    <XmlElementAttribute("PJRef", Form:=XmlSchemaForm.Unqualified)> _
    Public PJRef() As TPJReference
End Class

Public Class Base_Num7

    <XmlAttributeAttribute()> _
    Public V As String
End Class
