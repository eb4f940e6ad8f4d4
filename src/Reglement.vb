' Defines the shapes of a PES_Aller document and of the bordereau hierarchy. A TPES_RecetteAller
' holds its header and a list of TBordereau. Each bordereau has a TBlocBordereau of totals and
' dates, then repeated Piece elements, then a Signature. Each TPiece pairs a TBlocPiece with its
' LigneDePiece lines. PES_Aller has no root attribute, so the serializer names the root element
' after the class itself.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Schema

Public Class TPiece

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public BlocPiece As TBlocPiece

    <XmlElementAttribute("LigneDePiece", Form:=XmlSchemaForm.Unqualified)> _
    Public LigneDePiece() As TLigneDePiece
End Class

Public Class Base_Texte160NonVide

    <XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Num5

    <XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class TTypBord

    <XmlAttributeAttribute()> _
    Public V As TTypBordV
End Class

Public Class TBlocBordereau

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Exer As Base_Annee

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public IdBord As Base_Num7

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public DteBordEm As Base_Date

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public TypBord As TTypBord

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public NbrPce As Base_Num5

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public MtCumulAnnuel As Base_Montant

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public MtBordHt As Base_Montant

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public MtBordTVA As Base_Montant

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public DteAsp As Base_Date

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Objet As Base_Texte160NonVide
End Class

Public Class TBordereau

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public BlocBordereau As TBlocBordereau

    ''' <summary>
    ''' Pieces are written as sibling Piece elements between BlocBordereau and Signature, in array
    ''' order.
    ''' </summary>
    <XmlElementAttribute("Piece", Form:=XmlSchemaForm.Unqualified)> _
    Public Piece() As TPiece

    <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
    Public Signature As PESSignatureType

    ''' <summary>
    ''' The ID data type makes Id an XML ID. By the XML rules, such a value must be unique across
    ''' the whole document and must start with a letter or underscore, not a digit. Two bordereaux
    ''' with the same Id give a document that fails validation.
    ''' </summary>
    <XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
End Class

''' <summary>
''' This header is written first inside TPES_RecetteAller, ahead of every Bordereau element.
''' </summary>
Public Class TPES_RecetteAllerEnTeteRecette
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public IdVer As Base_Num2
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public InfoDematerialisee As Base_Booleen
    End Class

    ' Class obtenue en passant le fichier XML Reglement.xsd à WSDL.exe
    Public Class TPES_RecetteAller
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public EnTeteRecette As TPES_RecetteAllerEnTeteRecette
        ''' <summary>
        ''' Bordereaux follow the header as repeated Bordereau elements, with no element wrapping
        ''' them.
        ''' </summary>
        <XmlElementAttribute("Bordereau", Form:=XmlSchemaForm.Unqualified)> _
        Public Bordereau() As TBordereau
    End Class

    Public Class Base_Num20
        <XmlAttributeAttribute()> _
        Public V As String
    End Class

    ' Ajouté pour palllier une incohérence WSDL qui confond en un type unique le type des balises IdPost
    ' et IdColl
    Public Class Base_Texte7
    <XmlAttributeAttribute()> _
    Public V As String
End Class
    ' Pb : WSDL considère que la balise dateStr est une chaine de caractères alors que c'est un type date

    Public Class TEnTetePES
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public DteStr As Base_Date
        ''' <summary>
        ''' IdPost and IdColl have distinct classes here, so changing the shape of one does not
        ''' affect the other.
        ''' </summary>
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public IdPost As Base_Texte7
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public LibellePoste As Base_Texte38
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public IdColl As Base_Num14
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public FinJur As Base_Num20
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public CodCol As Base_Alphanum3
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public CodBud As Base_Alphanum2
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public LibelleColBud As Base_Texte38
    End Class

    ''' <summary>
    ''' Used as the Emetteur of TEnveloppe; Sigle is written before Adresse.
    ''' </summary>
    Public Class TCarteVisite
        ' Pour précision codée de la Carte de visite de l'orgine du poste comptable (dite "Lieu 5")
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Sigle As Base_Texte32
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Adresse As Base_Texte38
    End Class

    ' Racine du fichier PES Aller : enveloppe, en-tête puis bloc des pièces jointes
    Public Class PES_Aller
        ''' <summary>
        ''' Enveloppe is written first, then EnTetePES, then PES_PJ. A part left Nothing is simply
        ''' absent from the output rather than written as an empty element.
        ''' </summary>
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Enveloppe As TEnveloppe
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public EnTetePES As TEnTetePES
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public PES_PJ As TPES_PJs
    End Class

    Public Class TEnveloppe
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Parametres As TParametres
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Emetteur As TCarteVisite
    End Class

    ''' <summary>
    ''' Version, TypFic and NomFic are written in this order inside Parametres, which is the first
    ''' child of Enveloppe.
    ''' </summary>
    Public Class TParametres
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public Version As Base_Num2
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public TypFic As Base_Texte32
        <XmlElementAttribute(Form:=XmlSchemaForm.Unqualified)> _
        Public NomFic As Base_Texte100
    End Class
