''' <summary>
''' Declares enumerations whose members carry XmlEnumAttribute codes, so that
''' System.Xml.Serialization.XmlSerializer writes and reads each member as a two-digit text code
''' such as "01" instead of its member name. Each member is named ItemNN after its code, but its
''' integer value is its position in the declaration, counting from 0. The code and the number
''' therefore match only where a list starts at "00" and has no gaps. When reading, the incoming
''' text must match one of the listed codes exactly, and XmlSerializer throws an
''' InvalidOperationException for any other value.
''' </summary>
Public Enum TCodAyantDroitV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03
End Enum

''' <summary>
''' Nine consecutive codes, "01" to "09". Item01 has integer value 0 and Item09 has 8, so CInt on a
''' member gives its code minus one.
''' </summary>
Public Enum TDomaineV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("08")>  _
    Item08

    <System.Xml.Serialization.XmlEnumAttribute("09")>  _
    Item09
End Enum

''' <summary>
''' An unassigned field of this type holds 0, which is Item01, so it serializes as "01" just like an
''' explicit Item01.
''' </summary>
Public Enum TModReglV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("08")>  _
    Item08

    <System.Xml.Serialization.XmlEnumAttribute("09")>  _
    Item09
End Enum

''' <summary>
''' To look up a member from a code, go through the name: "Item" &amp; "03" parses to Item03.
''' CType(3, TNatIdTiersV) gives Item04, because the values start at 0.
''' </summary>
Public Enum TNatIdTiersV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04
End Enum

''' <summary>
''' The only list here that starts at "00", so its integer values equal its codes: Item00 is 0 and
''' Item11 is 11. The default value 0 serializes as "00".
''' </summary>
Public Enum TNatJurV

    <System.Xml.Serialization.XmlEnumAttribute("00")>  _
    Item00

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("08")>  _
    Item08

    <System.Xml.Serialization.XmlEnumAttribute("09")>  _
    Item09

    <System.Xml.Serialization.XmlEnumAttribute("10")>  _
    Item10

    <System.Xml.Serialization.XmlEnumAttribute("11")>  _
    Item11
End Enum

''' <summary>
''' Code "04" is not listed, so the member for "05" is fourth in the list and Item05 has integer
''' value 3. An input holding "04" fails to deserialize.
''' </summary>
Public Enum TNatPceOrigV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05
End Enum

''' <summary>
''' The codes run from "01" to "12" and then jump to "18". Item18 is the thirteenth member and has
''' integer value 12, and the texts "13" through "17" are rejected on input.
''' </summary>
Public Enum TNatPceV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("08")>  _
    Item08

    <System.Xml.Serialization.XmlEnumAttribute("09")>  _
    Item09

    <System.Xml.Serialization.XmlEnumAttribute("10")>  _
    Item10

    <System.Xml.Serialization.XmlEnumAttribute("11")>  _
    Item11

    <System.Xml.Serialization.XmlEnumAttribute("12")>  _
    Item12

    <System.Xml.Serialization.XmlEnumAttribute("18")>  _
    Item18
End Enum

''' <summary>
''' Two codes, "01" and "02", held as 0 and 1.
''' </summary>
Public Enum TNatPrelV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02
End Enum

''' <summary>
''' Three codes, "01" to "03", held as 0 to 2.
''' </summary>
Public Enum TPJReferenceSupportV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03
End Enum

''' <summary>
''' Seven consecutive codes with no gaps, so comparing members by value follows code order: Item03
''' (2) &lt; Item05 (4).
''' </summary>
Public Enum TPerPrelV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07
End Enum

''' <summary>
''' Four consecutive codes, "01" to "04", held as 0 to 3.
''' </summary>
Public Enum TSequencePresV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04
End Enum

''' <summary>
''' Six codes, "01" to "06". Item06 has integer value 5.
''' </summary>
Public Enum TTypBordV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06
End Enum

''' <summary>
''' Its single member Item01 is also the default value 0, so an unassigned field still serializes as
''' "01".
''' </summary>
Public Enum TTypEditionV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01
End Enum

''' <summary>
''' Two codes, "01" and "02", held as 0 and 1.
''' </summary>
Public Enum TTypFluxV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02
End Enum

''' <summary>
''' Fifteen consecutive codes. Item15 has integer value 14.
''' </summary>
Public Enum TTypPceV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("08")>  _
    Item08

    <System.Xml.Serialization.XmlEnumAttribute("09")>  _
    Item09

    <System.Xml.Serialization.XmlEnumAttribute("10")>  _
    Item10

    <System.Xml.Serialization.XmlEnumAttribute("11")>  _
    Item11

    <System.Xml.Serialization.XmlEnumAttribute("12")>  _
    Item12

    <System.Xml.Serialization.XmlEnumAttribute("13")>  _
    Item13

    <System.Xml.Serialization.XmlEnumAttribute("14")>  _
    Item14

    <System.Xml.Serialization.XmlEnumAttribute("15")>  _
    Item15
End Enum

''' <summary>
''' The codes come in groups, 01–07, 10–15, 20–26 and 30, and the integer values still count by
''' position. Item10 is 7, Item20 is 13 and Item30 is 20, while "08", "09", "16" to "19" and "27" to
''' "29" are rejected on input.
''' </summary>
Public Enum TTypTiersV

    <System.Xml.Serialization.XmlEnumAttribute("01")>  _
    Item01

    <System.Xml.Serialization.XmlEnumAttribute("02")>  _
    Item02

    <System.Xml.Serialization.XmlEnumAttribute("03")>  _
    Item03

    <System.Xml.Serialization.XmlEnumAttribute("04")>  _
    Item04

    <System.Xml.Serialization.XmlEnumAttribute("05")>  _
    Item05

    <System.Xml.Serialization.XmlEnumAttribute("06")>  _
    Item06

    <System.Xml.Serialization.XmlEnumAttribute("07")>  _
    Item07

    <System.Xml.Serialization.XmlEnumAttribute("10")>  _
    Item10

    <System.Xml.Serialization.XmlEnumAttribute("11")>  _
    Item11

    <System.Xml.Serialization.XmlEnumAttribute("12")>  _
    Item12

    <System.Xml.Serialization.XmlEnumAttribute("13")>  _
    Item13

    <System.Xml.Serialization.XmlEnumAttribute("14")>  _
    Item14

    <System.Xml.Serialization.XmlEnumAttribute("15")>  _
    Item15

    <System.Xml.Serialization.XmlEnumAttribute("20")>  _
    Item20

    <System.Xml.Serialization.XmlEnumAttribute("21")>  _
    Item21

    <System.Xml.Serialization.XmlEnumAttribute("22")>  _
    Item22

    <System.Xml.Serialization.XmlEnumAttribute("23")>  _
    Item23

    <System.Xml.Serialization.XmlEnumAttribute("24")>  _
    Item24

    <System.Xml.Serialization.XmlEnumAttribute("25")>  _
    Item25

    <System.Xml.Serialization.XmlEnumAttribute("26")>  _
    Item26

    ''' <summary>
    ''' Item30 is the last member, with integer value 20. Inserting a code anywhere earlier in this
    ''' or any other list changes the integer value of every later member. That breaks any code that
    ''' stores the number or casts from it, although the XML text stays the same.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("30")>  _
    Item30
End Enum
