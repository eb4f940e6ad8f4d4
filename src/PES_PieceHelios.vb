' Declares plain classes that the .NET XmlSerializer maps to and from XML. One group models an XML
' signature: Signature holds SignedInfo, SignatureValue, KeyInfo and Object children, and
' SignedInfo holds the canonicalization and signature methods and the digested References. The
' other group models the parts of an accounting piece: parties, addresses, bank details,
' direct-debit data and line items. No class has methods, so the serialization attributes alone
' decide element names, attribute placement, data types and which alternative is written. Most
' leaf values go through small wrapper classes whose single attribute V carries the value, so a
' field becomes an empty element such as <MtReco V="12.5"/>. Fields are written in declaration
' order, and a field left Nothing is not written, so both field order and unset fields shape the
' output.
Option Strict Off
Option Explicit On
Imports System
Imports System.Xml.Serialization
'''<summary>
''' Conteneur d'information à propos d'une clé publique.  Cet élément 
''' contient la publique, un nom conventionnel pour la clé, des 
''' informations à propos du détenteur de la clé (KeyName), des données 
''' génériques associées à la clé (MgmtData), et/ou des informations sur 
''' la façon d’obtenir la clé.
'''</summary>
<System.Xml.Serialization.XmlRootAttribute("KeyInfo", Namespace:="", IsNullable:=false)> _
Public Class KeyInfoType
    '''<summary>
    ''' Conteneur d'information à propos d'une clé publique.  Cet élément 
    ''' contient la publique, un nom conventionnel pour la clé, des 
    ''' informations à propos du détenteur de la clé (KeyName), des données 
    ''' génériques associées à la clé (MgmtData), et/ou des informations sur 
    ''' la façon d’obtenir la clé.
    '''</summary>
    <System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")> _
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    <System.Xml.Serialization.XmlElementAttribute("KeyName", GetType(System.String)), _
        System.Xml.Serialization.XmlElementAttribute("SPKIData", GetType(SPKIDataType)), _
        System.Xml.Serialization.XmlElementAttribute("PGPData", GetType(PGPDataType)), _
        System.Xml.Serialization.XmlElementAttribute("KeyValue", GetType(KeyValueType)), _
        System.Xml.Serialization.XmlElementAttribute("RetrievalMethod", GetType(RetrievalMethodType)), _
        System.Xml.Serialization.XmlElementAttribute("X509Data", GetType(X509DataType)), System.Xml.Serialization.XmlElementAttribute("MgmtData", GetType(String))> _
    Public Items() As Object

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
    System.Xml.Serialization.XmlElementAttribute("ItemsElementName")> _
    Public ItemsElementName() As ItemsChoiceType1

    ''' <summary>
    ''' Text nodes found directly inside KeyInfo are gathered here on read. On write they come after
    ''' the Items elements, because members are emitted in declaration order. Items relies on the
    ''' parallel ItemsElementName array to name each entry, because KeyName and MgmtData are both
    ''' String. Entry i of that array must describe Items(i), so keep the two arrays the same length
    ''' and in step.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Text() As String

    '''<summary>
    ''' Id pour la signature (si on signe le KeyInfo)
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
End Class

'''<summary>
''' Structure d'enveloppe pour le SignatureValue, le sous élément principal 
''' d'un élément Signature.
'''</summary>
<System.Xml.Serialization.XmlRootAttribute("SignatureValue", Namespace:="", IsNullable:=false)> _
Public Class SignatureValueType
    '''<summary>
    ''' Id pour la signature
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
    '''<summary>
    ''' Valeur de la signature
    '''</summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")> _
    Public Value() As Byte
End Class

'''<summary>
''' Structure d'enveloppe pour l'élément DigestMethod
'''</summary>
<System.Xml.Serialization.XmlRootAttribute("DigestMethod", Namespace:="", IsNullable:=false)> _
Public Class DigestMethodType
    ''' <summary>
    ''' The XmlText and XmlAnyElement pair keeps every child element and text node of DigestMethod
    ''' as raw XmlNode objects, in document order. Algorithm-specific content therefore survives a
    ''' read and write round trip without needing its own class. Leaving this Nothing gives an
    ''' element whose only content is the Algorithm attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(), _
    System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlNode
    '''<summary>
    ''' Algorithme utilisé pour la fonction de résumé ("digest").  Remarquez
    ''' que si la chaîne de caractères de la marque AlgorithmAttribute AS 
    ''' AnyURI est vide, la documentation de spécifique à l'algorithme 
    ''' devrait le considérer comme défini par défaut.
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Algorithm As String
End Class

'''<summary>
''' (v.20020904Woodcreek) Chaque type de référence (ReferenceType) indique 
''' la manière de calculer un "digest" (résumé).
'''</summary>
<System.Xml.Serialization.XmlRootAttribute("Reference", Namespace:="", IsNullable:=false)> _
Public Class ReferenceType
    ''' <summary>
    ''' Serialized as a wrapper element Transforms that contains one Transform element per entry,
    ''' unlike Reference and Object, which repeat without a wrapper. Leaving the array Nothing omits
    ''' the Transforms wrapper, while an empty array writes an empty wrapper. IsNullable False means
    ''' an entry is never written as an xsi:nil element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Transform", IsNullable:=false)> _
    Public Transforms() As TransformType

    '''<summary>
    ''' Indique l'algorithme utilisé pour calculer le "digest" (résumé).
    '''</summary>
    Public DigestMethod As DigestMethodType

    '''<summary>
    ''' Le résultat du "digest" calculé.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
    Public DigestValue() As Byte
    '''<summary>
    ''' Pour le SignedInfo
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
    '''<summary>
    ''' si absent spécifie l'octetStream d'entrée à signer.  Ce sera l'objet
    ''' de données canonicalisé (SAUF pour la canonicalisation XPath QUI 
    ''' REQUIERT DES NOEUDS).
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public URI As String
    '''<summary>
    ''' paire d'URI de XPointer conseillée au signataire. Permet aux futurs 
    ''' lecteur de DTD de copier attributes des valeurs par défaut partir de
    ''' la spécification de DTD et de les ajoutées avant de vérifier une 
    ''' signature
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public [Type] As String
End Class

'''<summary>
''' Structure de l'élément d'enveloppe pour SignatureMethod
'''</summary>
<System.Xml.Serialization.XmlRootAttribute("SignatureMethod", Namespace:="", IsNullable:=false)> _
Public Class SignatureMethodType
    ''' <summary>
    ''' The serializer maps xs:integer to String, so the length travels as text and is not parsed or
    ''' range-checked here. For example, a length of 160 is set as the string "160". When Nothing,
    ''' the element is left out. When present, it is written before the Any nodes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, _
        DataType:="integer")> _
    Public HMACOutputLength As String
    ''' <summary>
    ''' Collects the open content of SignatureMethod as raw nodes, in the same way as
    ''' DigestMethodType.Any. On read, a HMACOutputLength element binds to the named field above
    ''' instead of landing here, because the any-element catch-all only receives elements that no
    ''' other member maps.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(), _
    System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Any() As System.Xml.XmlNode
    '''<summary>
    ''' Algorithme de méthode de signature
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Algorithm As String
End Class

'''<summary>
''' Structure d'enveloppe pour l'élément CanonicalizationMethod
'''</summary>
<System.Xml.Serialization.XmlRootAttribute("CanonicalizationMethod", Namespace:="", IsNullable:=false)> _
Public Class CanonicalizationMethodType
    ''' <summary>
    ''' Holds any child elements and text of CanonicalizationMethod as XmlNode objects, in document
    ''' order. The two attributes are listed in the opposite order from the sibling classes, but
    ''' attribute order has no effect, so capture works the same way.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute(), _
    System.Xml.Serialization.XmlTextAttribute()> _
    Public Any() As System.Xml.XmlNode
    '''<summary>
    ''' L'algorithme de valeur de l'attribut est spécifique à l'algorithme 
    ''' et est défini par la documentation de l'algorithme.  Voir la maquette
    ''' l'URI   http://www.w3.org/TR/2000/CR-xml-c14n-20001026.
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Algorithm As String
End Class

'''<summary>
''' Conteneur des information devant être signées
'''</summary>
<System.Xml.Serialization.XmlRootAttribute("SignedInfo", Namespace:="", IsNullable:=false)> _
Public Class SignedInfoType
    ''' <summary>
    ''' The element name comes from this field's name, not from the XmlRoot on
    ''' CanonicalizationMethodType, because XmlRoot is only used when that type is serialized on its
    ''' own. Renaming the field renames the element.
    ''' </summary>
    Public CanonicalizationMethod As CanonicalizationMethodType
    ''' <summary>
    ''' Written after CanonicalizationMethod and before the Reference elements. Swapping these
    ''' declarations would swap the order of the two elements in the output.
    ''' </summary>
    Public SignatureMethod As SignatureMethodType
    '''<summary>
    ''' Un nombre indéfini de références (URI-references) dans un SignedInfo,
    ''' chacun passe l'intégrité des données en respectant les algorithmes 
    ''' de résumé ("digest") détaillés en dessous.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("Reference")> _
    Public Reference() As ReferenceType
    '''<summary>
    ''' Id pour la signature
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
End Class

'''<summary>
''' Structure d'enveloppe pour l'élément principal de Signature
'''</summary>
<System.Xml.Serialization.XmlRootAttribute("Signature", Namespace:="", IsNullable:=false), _
    System.Xml.Serialization.XmlIncludeAttribute(GetType(PESSignatureType))> _
Public Class SignatureType
    ''' <summary>
    ''' Signature's children come out in the order SignedInfo, SignatureValue, KeyInfo, then each
    ''' Object, following declaration order. A field that is Nothing is skipped entirely rather than
    ''' written as an empty element.
    ''' </summary>
    Public SignedInfo As SignedInfoType

    ''' <summary>
    ''' The bytes in SignatureValueType.Value become the base64 text content of this element, and
    ''' its Id becomes an attribute.
    ''' </summary>
    Public SignatureValue As SignatureValueType
    ''' <summary>
    ''' When Nothing, no KeyInfo element is produced at all.
    ''' </summary>
    Public KeyInfo As KeyInfoType
    '''<summary>
    ''' Un nombre indéfini d'objets pouvant être signés..  L'élément 
    ''' d'ID "Id" peut affilier cet objet ici ou dans un SignedInfo.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("Object")> _
    Public [Object]() As ObjectType
    '''<summary>
    ''' Id de la signature
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Id As String
End Class

''' <summary>
''' Adds no members, so its XML content is the same as SignatureType. The XmlInclude on
''' SignatureType lets an instance of this class stand wherever a SignatureType is declared. The
''' serializer then writes an xsi:type marker naming this class, and on read that marker is what
''' recreates it as this class.
''' </summary>
Public Class PESSignatureType
    Inherits SignatureType
End Class

''' <summary>
''' Uses the wrapper pattern common to this file: an element with no content whose single attribute
''' V holds the value, here a TModReglV, for example &lt;ModRegl V="..."/&gt;.
''' </summary>
Public Class TModRegl
    ''' <summary>
    ''' The attribute is named V after the field, because the XmlAttribute carries no explicit name.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TModReglV
End Class

''' <summary>
''' Same single-attribute wrapper as TModRegl, holding a TTypFluxV for TRecouvrement.TypFlux.
''' </summary>
Public Class TTypFlux
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TTypFluxV
End Class

''' <summary>
''' Each field becomes a child element named after the field, without namespace qualification. The
''' children come in the order TypFlux, ModRegl, DteReco, IdEncaissement, MtReco, and any field left
''' Nothing is omitted.
''' </summary>
Public Class TRecouvrement
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public TypFlux As TTypFlux
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public ModRegl As TModRegl
    ''' <summary>
    ''' Because DteReco is a Base_Date, only the calendar date is written, and any time of day in
    ''' the value is dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DteReco As Base_Date
    ''' <summary>
    ''' Base_Num12 keeps its value as a String, so an identifier such as "000123" keeps its leading
    ''' zeros exactly as a numeric type would not.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdEncaissement As Base_Num12
    ''' <summary>
    ''' The Decimal is written with invariant formatting, so 1234.5 appears as V="1234.5" with a dot
    ''' whatever the machine's regional settings.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public MtReco As Base_Montant
End Class

''' <summary>
''' DataType date makes the serializer write V as xs:date (year, month and day, with no time) and
''' read it back as a Date at midnight. Date is a value type, so V is always written. An instance
''' whose V was never set therefore yields the default Date rather than a missing attribute.
''' </summary>
Public Class Base_Date
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")> _
    Public V As Date
End Class

''' <summary>
''' The value is written verbatim, and nothing in this class checks its characters or length.
''' </summary>
Public Class Base_Num12
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' Decimal is a value type, so a Base_Montant whose V was never set is still written, as V="0". To
''' omit an amount, leave the whole field Nothing instead.
''' </summary>
Public Class Base_Montant
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As Decimal
End Class

''' <summary>
''' Like the other string wrappers in this file, V is written verbatim. A Nothing V drops the
''' attribute but still leaves an empty element, as long as the wrapper object itself exists.
''' </summary>
Public Class Base_Texte34
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Texte11
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum5
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum11
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' At most one of the eight identifier elements is written from Item, and it comes before LibBanc,
''' TitCpte and DteBanc. The element name is taken from ItemElementName because the type alone is
''' ambiguous: BIC and IdBancInt are both Base_Alphanum11, and CodeEtab and CodeGuic are both
''' Base_Alphanum5. ItemElementName must name an element whose declared type matches Item's runtime
''' type, for example the IBAN member with a Base_Texte34. A mismatch makes serialization fail.
''' </summary>
Public Class TBancaire
    <System.Xml.Serialization.XmlElementAttribute("BIC", GetType(Base_Alphanum11), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
        System.Xml.Serialization.XmlElementAttribute("IdBancInt", GetType(Base_Alphanum11), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
        System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName"), _
        System.Xml.Serialization.XmlElementAttribute("IdCpte", GetType(Base_Texte11), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
        System.Xml.Serialization.XmlElementAttribute("CodeEtab", GetType(Base_Alphanum5), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
        System.Xml.Serialization.XmlElementAttribute("CodeGuic", GetType(Base_Alphanum5), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
        System.Xml.Serialization.XmlElementAttribute("CleRib", GetType(Base_Num2), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
        System.Xml.Serialization.XmlElementAttribute("IdPayInt", GetType(Base_Alphanum4), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
        System.Xml.Serialization.XmlElementAttribute("IBAN", GetType(Base_Texte34), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Item As Object

    ''' <summary>
    ''' XmlIgnore keeps this selector out of the XML. On read, the serializer sets it from the
    ''' element name it met, so afterwards it tells which identifier Item holds.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ItemElementName As ItemChoiceType
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public LibBanc As Base_Texte24
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public TitCpte As Base_Texte32
    ''' <summary>
    ''' Written last in TBancaire, after the chosen identifier, LibBanc and TitCpte.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DteBanc As Base_Date
End Class

''' <summary>
''' Shared by TBancaire.IdPayInt and TInfoLignePiece.CodProdLoc.
''' </summary>
Public Class Base_Alphanum4
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Texte24
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Texte32
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Num3
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Texte5
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class


''' <summary>
''' Single-attribute wrapper holding a TAdresseTypAdrV, used as TAdresse.TypAdr.
''' </summary>
Public Class TAdresseTypAdr
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TAdresseTypAdrV
End Class

''' <summary>
''' Address children are written in the order TypAdr, Adr1, Adr2, Adr3, CP, Ville, CodRes, CodPays,
''' DteAdr. Adr1 to Adr3 and Ville all use Base_Texte38, so only the field names keep them apart.
''' Swapping two of them compiles but moves text between elements.
''' </summary>
Public Class TAdresse
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public TypAdr As TAdresseTypAdr
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Adr1 As Base_Texte38
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Adr2 As Base_Texte38
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Adr3 As Base_Texte38
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CP As Base_Texte5
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Ville As Base_Texte38
    ''' <summary>
    ''' CodRes is a Base_Booleen, so the flag is written as an integer, V="1" or V="0", not as true
    ''' or false.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CodRes As Base_Booleen
    ''' <summary>
    ''' CodPays holds a string, so a code such as "007" keeps its leading zeros.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CodPays As Base_Num3
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DteAdr As Base_Date
End Class

Public Class Base_Texte38
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' V is an Integer, so the serializer writes digits and accepts only integer text on read; an
''' attribute value of "true" fails to parse. As a value type, V is always written, and it is 0 when
''' unset.
''' </summary>
Public Class Base_Booleen
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As Integer
End Class

''' <summary>
''' This and the next three wrappers each carry one value in V and supply TInfoTiersRecette's
''' TypTiers, NatJur, CatTiers and NatIdTiers.
''' </summary>
Public Class TTypTiers
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TTypTiersV
End Class

Public Class TNatJur
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TNatJurV
End Class

Public Class TCatTiers
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TCatTiersV
End Class

Public Class TNatIdTiers
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TNatIdTiersV
End Class

''' <summary>
''' Children are written in field order from IdTiers to Prenom, and a Nothing field is left out.
''' Nom, ComplNom and Prenom share Base_Texte38, and DteNaissance and DteIdTiers share Base_Date.
''' Swapping two same-typed fields therefore compiles but silently moves values between elements.
''' </summary>
Public Class TInfoTiersRecette
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdTiers As Base_Texte15
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DteNaissance As Base_Date
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public NatIdTiers As TNatIdTiers
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DteIdTiers As Base_Date
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public RefTiers As Base_Texte30
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CatTiers As TCatTiers
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public NatJur As TNatJur
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public TypTiers As TTypTiers
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Civilite As Base_Texte10
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Nom As Base_Texte38
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public ComplNom As Base_Texte38
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Prenom As Base_Texte38
End Class

Public Class Base_Texte30
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Texte10
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' Combines identity, address and bank details, written as InfoTiers, Adresse, then CpteBancaire.
''' Each part can be left Nothing, in which case its element is not written.
''' </summary>
Public Class TTiers
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public InfoTiers As TInfoTiersRecette
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Adresse As TAdresse
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CpteBancaire As TBancaire
End Class

Public Class Base_Texte25
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' Holds up to six reference identifiers, each omitted when Nothing. IdConv, IdCaution and IdActif
''' share Base_Texte25, so only their field names distinguish them in the XML.
''' </summary>
Public Class TLiensIdent
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdConv As Base_Texte25
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdMarche As Base_Texte30
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdCaution As Base_Texte25
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdEmpruntOrdo As Base_Texte24
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdActif As Base_Texte25
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdRegie As Base_Texte10
End Class

Public Class TNatPceOrig
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TNatPceOrigV
End Class


''' <summary>
''' Written in the order NatPceOrig, ExerRat, IdPceOrig, IdLigneOrig. ExerRat is a Base_Annee, which
''' stores the year as a String, so no date parsing or range check happens here.
''' </summary>
Public Class TRattachPiece
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public NatPceOrig As TNatPceOrig
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public ExerRat As Base_Annee
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdPceOrig As Base_Num13
    ''' <summary>
    ''' IdLigneOrig uses Base_Num6, the same wrapper as TInfoLignePiece.IdLigne, and keeps its text
    ''' exactly as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdLigneOrig As Base_Num6
End Class

Public Class Base_Num13
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Num6
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class


Public Class TCodAyantDroit
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TCodAyantDroitV
End Class

Public Class TCodAssDeb
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TCodAssDebV
End Class

''' <summary>
''' Pairs two codes, written with CodAssDeb first and then CodAyantDroit.
''' </summary>
Public Class TInfoAssure
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CodAssDeb As TCodAssDeb
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CodAyantDroit As TCodAyantDroit
End Class

Public Class Base_Alphanum34
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum70
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum13
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum140
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' Used by both RefUniMdt and AncienRUM in TInfoPrelevementSEPA.
''' </summary>
Public Class Base_Texte35NonVideS
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class TSequencePres
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TSequencePresV
End Class

''' <summary>
''' XmlInclude registers the member-less subclass TBlocLignePieceInfoPrelevementSEPA, so an instance
''' of it can stand in for this type and is written with an xsi:type marker. The first four fields
''' repeat TInfoPrelevement's layout in the same order, but the two classes are unrelated, so each
''' must be filled separately.
''' </summary>
<System.Xml.Serialization.XmlIncludeAttribute(GetType(TBlocLignePieceInfoPrelevementSEPA))> _
Public Class TInfoPrelevementSEPA
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public NatPrel As TNatPrel
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public PerPrel As TPerPrel
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DtePrel As Base_Date
    ''' <summary>
    ''' MtPrel's Decimal V is written exactly as given, and an instance whose V was never set writes
    ''' 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public MtPrel As Base_MontantPositifStrict
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public SequencePres As TSequencePres
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DateSignMandat As Base_Date
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public RefUniMdt As Base_Texte35NonVideS
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public LibPrel As Base_Alphanum140
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public AncienRUM As Base_Texte35NonVideS
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public AncienICS As Base_Alphanum13
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public AncienTiersCreancier As Base_Alphanum70
    ''' <summary>
    ''' AncienneBanque and TitCpteDiff are Base_Booleen, so each is written as the integer 1 or 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public AncienneBanque As Base_Booleen
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public AncienIBAN As Base_Alphanum34
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public TitCpteDiff As Base_Booleen
End Class

Public Class TNatPrel
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TNatPrelV
End Class

Public Class TPerPrel
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As TPerPrelV
End Class

''' <summary>
''' V is a Decimal written with invariant formatting, for example 75.2 as V="75.2". Nothing in this
''' class restricts its value.
''' </summary>
Public Class Base_MontantPositifStrict
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As Decimal
End Class

''' <summary>
''' Adds no members, so its XML content matches TInfoPrelevementSEPA. Only the xsi:type marker tells
''' the two apart on read.
''' </summary>
Public Class TBlocLignePieceInfoPrelevementSEPA
    Inherits TInfoPrelevementSEPA
End Class

''' <summary>
''' Registers TBlocLignePieceInfoPrelevement so the serializer accepts it wherever this type is
''' declared.
''' </summary>
<System.Xml.Serialization.XmlIncludeAttribute(GetType(TBlocLignePieceInfoPrelevement))> _
Public Class TInfoPrelevement
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public NatPrel As TNatPrel
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public PerPrel As TPerPrel
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DtePrel As Base_Date
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public MtPrel As Base_MontantPositifStrict
End Class

''' <summary>
''' Adds no members. It is written as TInfoPrelevement content plus an xsi:type marker that names
''' this class.
''' </summary>
Public Class TBlocLignePieceInfoPrelevement
    Inherits TInfoPrelevement
End Class

''' <summary>
''' Three string-wrapped identifiers written in the order IdCollBen, CodCollBen, CodBudBen, each
''' keeping its exact text.
''' </summary>
Public Class TInfoCollBen
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdCollBen As Base_Num14
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CodCollBen As Base_Alphanum3
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CodBudBen As Base_Alphanum2
End Class

Public Class Base_Num14
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum2
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' The Decimal is written invariantly, so a rate of 5.5 becomes V="5.5". Unlike the string
''' wrappers, V is always written, and it is 0 when unset.
''' </summary>
Public Class Base_Taux
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As Decimal
End Class

Public Class Base_Num10
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Num9
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' Children are written in declaration order from IdLigne to PJRef, and a Nothing field is omitted.
''' Nature and CpteTiers share Base_Num12, and Fonction and Operation share Base_Num10, so swapping
''' same-typed fields does not cause a compile error.
''' </summary>
Public Class TInfoLignePiece
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public IdLigne As Base_Num6
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public ObjLignePce As Base_Texte160
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CodProdLoc As Base_Alphanum4
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public FinGeo As Base_Num9
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CodEtGeo As Base_Alphanum3
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Nature As Base_Num12
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Fonction As Base_Num10
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Operation As Base_Num10
    ''' <summary>
    ''' TxTva and TxMajo are both Base_Taux, so each writes its Decimal rate invariantly.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public TxTva As Base_Taux
    ''' <summary>
    ''' Majo and TvaIntraCom are Base_Booleen flags written as the integer 1 or 0.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Majo As Base_Booleen
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public DteMajo As Base_Date
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public TxMajo As Base_Taux
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public CpteTiers As Base_Num12
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public TvaIntraCom As Base_Booleen
    ''' <summary>
    ''' MtHT, MtTVA and MtNonMajo are independent fields; nothing here derives one from another, for
    ''' example MtTVA from MtHT and TxTva.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public MtHT As Base_Montant
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public MtTVA As Base_Montant
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public MtNonMajo As Base_Montant
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public InfoCollBen As TInfoCollBen
    ''' <summary>
    ''' Each entry becomes its own PJRef element directly inside the line, with no wrapper. A
    ''' Nothing or empty array writes none, and on read every PJRef element is collected into this
    ''' array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PJRef", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public PJRef() As TPJReference
End Class


Public Class Base_Texte160
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' Used by TBancaire for the CleRib choice, and keeps the value as text so a leading zero is
''' preserved.
''' </summary>
Public Class Base_Num2
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Texte100
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Texte250
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Texte15
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum3
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum20
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Alphanum50
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

''' <summary>
''' The year is held as a String, so it is written exactly as set, with no date conversion.
''' </summary>
Public Class Base_Annee
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class

Public Class Base_Chaine3
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public V As String
End Class
