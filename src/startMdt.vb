' Starts the program: main copies up to three trimmed command-line arguments into the module's
' shared fields, fills defaults for blanks, and shows the Recettes form modally, whose Load runs
' the export. SerializeObjectUtf8AndReplace writes the finished object graph as UTF-8 XML.
Option Explicit On 
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates  'Pour recherche certificat

<Assembly: CLSCompliant(True)> 
Module startMdt
    Public ChemDoc As String
    Public Exer As String
    Public numMdt As String
    Public Recettes As New PesTitres
    Public certificat As X509Certificate2
    Public Role As String
    Public CodPost As String
    Public Ville As String
    Public IdSignature As String
    'Point d'entrée principal du programme

    Sub main(ByVal CmdArgs() As String)
        ' Missing arguments raise IndexOutOfRangeException, which is ignored. With one argument
        ' only ChemDoc is set, and the defaults below supply the rest.
        Try
            ChemDoc = Trim(CmdArgs(0))
            Exer = Trim(CmdArgs(1))
            numMdt = Trim(CmdArgs(2))
        Catch
        End Try
        If Trim(ChemDoc) = "" Then ChemDoc = "s:\bdd\PJ\"
        If Exer = "" Then Exer = "2012"
        If numMdt = "" Then numMdt = "2012"
        Recettes.ShowDialog()
        Recettes.Dispose()
    End Sub

    ' Ecrit l'objet en XML UTF-8 dans le fichier, en remplaçant un fichier de même nom
    Public Sub SerializeObjectUtf8AndReplace(ByVal Fichier As String, ByVal Objet As Object)
        Dim Serialiseur As New XmlSerializer(Objet.GetType())
        Using Ecrivain As New StreamWriter(Fichier, False, Encoding.UTF8)
            Serialiseur.Serialize(Ecrivain, Objet)
        End Using
    End Sub
End Module
