''' <summary>
''' Enumerations that XmlSerializer uses when reading and writing the PES XML. The four choice enums
''' are marked IncludeInSchema:=False, so schema export leaves them out. In the T...V enums, XmlEnum
''' maps each ItemNN member to the literal text NN, so code uses the member name while the XML
''' carries the code.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False)> _
Public Enum ItemChoiceType
    IdBancInt
    IBAN
    IdPayInt
    BIC
    CleRib
    CodeGuic
    CodeEtab
    IdCpte
End Enum

<System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False)> _
Public Enum ItemChoiceType1
    PGPKeyPacket
    PGPKeyID
    ''' <summary>
    ''' XmlEnum makes this member read and write as the literal "##any:" instead of its name "Item".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("##any:")> _
    Item
End Enum

<System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False)> _
Public Enum ItemsChoiceType
    X509SubjectName
    X509IssuerSerial
    X509Certificate
    X509SKI
    <System.Xml.Serialization.XmlEnumAttribute("##any:")> _
    Item
    X509CRL
End Enum

<System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=False)> _
Public Enum ItemsChoiceType1
    X509Data
    PGPData
    <System.Xml.Serialization.XmlEnumAttribute("##any:")> _
    Item
    KeyValue
    SPKIData
    MgmtData
    KeyName
    RetrievalMethod
End Enum

''' <summary>
''' Each member's XML text is the digit after "Item", and text other than "0", "1" or "2" cannot be
''' mapped to a member when deserializing.
''' </summary>
Public Enum TAdresseTypAdrV
    <System.Xml.Serialization.XmlEnumAttribute("0")> _
    Item0
    <System.Xml.Serialization.XmlEnumAttribute("1")> _
    Item1
    <System.Xml.Serialization.XmlEnumAttribute("2")> _
    Item2
End Enum

''' <summary>
''' The codes are not contiguous, and a member's integer value is its position, not its code: Item01
''' is 0, Item29 is 10 and Item50 is 11. Casting a code number to this enum therefore does not give
''' the member that carries that code.
''' </summary>
Public Enum TCatTiersV
    <System.Xml.Serialization.XmlEnumAttribute("01")> _
    Item01
    <System.Xml.Serialization.XmlEnumAttribute("20")> _
    Item20
    <System.Xml.Serialization.XmlEnumAttribute("21")> _
    Item21
    <System.Xml.Serialization.XmlEnumAttribute("22")> _
    Item22
    <System.Xml.Serialization.XmlEnumAttribute("23")> _
    Item23
    <System.Xml.Serialization.XmlEnumAttribute("24")> _
    Item24
    <System.Xml.Serialization.XmlEnumAttribute("25")> _
    Item25
    <System.Xml.Serialization.XmlEnumAttribute("26")> _
    Item26
    <System.Xml.Serialization.XmlEnumAttribute("27")> _
    Item27
    <System.Xml.Serialization.XmlEnumAttribute("28")> _
    Item28
    <System.Xml.Serialization.XmlEnumAttribute("29")> _
    Item29
    <System.Xml.Serialization.XmlEnumAttribute("50")> _
    Item50
    <System.Xml.Serialization.XmlEnumAttribute("60")> _
    Item60
    <System.Xml.Serialization.XmlEnumAttribute("61")> _
    Item61
    <System.Xml.Serialization.XmlEnumAttribute("62")> _
    Item62
    <System.Xml.Serialization.XmlEnumAttribute("63")> _
    Item63
    <System.Xml.Serialization.XmlEnumAttribute("64")> _
    Item64
    <System.Xml.Serialization.XmlEnumAttribute("65")> _
    Item65
    <System.Xml.Serialization.XmlEnumAttribute("70")> _
    Item70
    <System.Xml.Serialization.XmlEnumAttribute("71")> _
    Item71
    <System.Xml.Serialization.XmlEnumAttribute("72")> _
    Item72
    <System.Xml.Serialization.XmlEnumAttribute("73")> _
    Item73
    <System.Xml.Serialization.XmlEnumAttribute("74")> _
    Item74
End Enum

Public Enum TCodAssDebV
    <System.Xml.Serialization.XmlEnumAttribute("1")> _
    Item1
    <System.Xml.Serialization.XmlEnumAttribute("2")> _
    Item2
    <System.Xml.Serialization.XmlEnumAttribute("3")> _
    Item3
End Enum
