''' <summary>
''' Runs the export as a user starts it, in a folder of its own: M14EXP points at it, the
''' documents folder lies in it and C:\Helios maps to its C:/Helios folder (MONO_IOMAP=all).
''' </summary>
Public Class ExportTests
    Implements IDisposable

    Private ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "/"
    Private ReadOnly DossierInitial As String = Environment.CurrentDirectory
    ' Caption and text of each message box shown, as "caption|text"
    Private ReadOnly Messages As New List(Of String)

    Public Sub New()
        ' Builds the folder the attachments are read from, ChemDoc & "Titre\archives" & Exer &
        ' "\gz\", with ChemDoc set to docs/ and Exer set to 2024 as the tests pass them to main.
        Directory.CreateDirectory(Dossier & "docs/Titre/archives2024/gz")
        ' Output folder that C:\Helios maps to under MONO_IOMAP; FichiersEcrits lists what the
        ' export wrote here.
        Directory.CreateDirectory(Dossier & "C:/Helios")
        ' Both the current directory and M14EXP point at Dossier, so the files Ecrire writes sit
        ' where the program is started from.
        Environment.CurrentDirectory = Dossier
        Environment.SetEnvironmentVariable("M14EXP", Dossier)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The directory is restored before the recursive delete, so later tests do not run inside
        ' a removed folder.
        Environment.CurrentDirectory = DossierInitial
        Directory.Delete(Dossier, True)
    End Sub

    Private Sub Ecrire(Nom As String, Contenu As String)
        File.WriteAllText(Dossier & Nom, Contenu)
    End Sub

    Private Sub EcrireEnTete(FinJur As String)
        Ecrire("RECETTEAl", "0|01|COLL|BUD|x|123456789|01|ROLE|75000|PARIS|SIG|CERT|1 rue de la Paix" & vbLf &
               "0|15/03/2024|0750000|001|01|Budget principal|21750001600019|" & FinJur & vbLf)
    End Sub

    ' Starts the program through main; a timer closes each message box and keeps what it said.
    Private Sub Lancer(ParamArray Arguments() As String)
        ' This Windows Forms timer ticks through the message loop, so it can close a modal box
        ' while main is still blocked inside it.
        Dim Minuteur As New Timer With {.Interval = 100}
        AddHandler Minuteur.Tick,
            Sub()
                ' Every open form except PesTitres is treated as a message box; ToList takes a
                ' snapshot first, because Close changes Application.OpenForms during the loop.
                For Each Boite As Form In Application.OpenForms.Cast(Of Form)().Where(Function(F) Not TypeOf F Is PesTitres).ToList()
                    Dim Texte = Boite.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    ' If the private field is missing, Texte is Nothing and CStr gives an empty
                    ' string, so the entry becomes "caption|"; captions can also be empty, as in
                    ' "|Erreur ouverture Fichier RECETTEAl".
                    Messages.Add(Boite.Text & "|" & CStr(Texte?.GetValue(Boite)))
                    Boite.Close()
                Next
            End Sub
        Minuteur.Start()
        ' Recettes gets a new PesTitres before main runs; the Tick handler never closes forms of
        ' this type.
        Recettes = New PesTitres
        startMdt.main(Arguments)
        Minuteur.Dispose()
    End Sub

    Private Function FichiersEcrits() As String()
        Return Directory.GetFiles(Dossier & "C:/Helios")
    End Function

    Private Function Sortie() As XmlDocument
        Dim Document As New XmlDocument
        ' Single throws unless exactly one file was written, so every use of Sortie also checks
        ' that only one output exists.
        Document.Load(FichiersEcrits().Single())
        Return Document
    End Function

    <Fact>
    Public Sub ExportWritesEveryAttachmentIntoThePesAllerFile()
        EcrireEnTete("12345678901234567890")
        ' Fields are type, x, id, name, description and file name; the attachment is read from id
        ' & file name & ".gz", for example A1 & f1.pdf gives A1f1.pdf.gz.
        Ecrire("RECETTEPJ", "01|x|A1|nom1|Facture mars|f1.pdf" & vbLf & "02|x|B2|nom2|Tableau|t2.XLS" & vbLf)
        ' The bytes are written unchanged and compared as Base64 of the same bytes, so the export
        ' must embed the file content as stored.
        Dim Pdf As Byte() = {37, 80, 68, 70, 0, 255}
        Dim Xls As Byte() = {9, 8, 7}
        File.WriteAllBytes(Dossier & "docs/Titre/archives2024/gz/A1f1.pdf.gz", Pdf)
        File.WriteAllBytes(Dossier & "docs/Titre/archives2024/gz/B2t2.XLS.gz", Xls)

        ' The arguments are the documents folder, the year and an identifier; 42 ends up in each
        ' RefCompta/Identifiant and in the file name.
        Lancer(Dossier & "docs/", "2024", "42")

        Dim Xml = Sortie()
        Dim NomFic = Xml.SelectSingleNode("/PES_Aller/Enveloppe/Parametres/NomFic/@V").Value
        Assert.Matches("^RECETTES01COLL-\d{8}-\d{6}$", NomFic)
        Dim Nom = Path.GetFileName(FichiersEcrits().Single())
        ' "RECETTES01COLL" is 14 characters long, so Substring(14) begins at the dash before the
        ' date, giving a name like "RECETTES-COLL-BUD-PJTitre-42-Du-20240315-101500.xml".
        Assert.Equal("RECETTES-COLL-BUD-PJTitre-42-Du" & NomFic.Substring(14) & ".xml", Nom)
        Assert.Equal("1 rue de la Paix", Xml.SelectSingleNode("//Emetteur/Adresse/@V").Value)
        Assert.Equal("2024-03-15", Xml.SelectSingleNode("//EnTetePES/DteStr/@V").Value)
        Assert.Equal("0750000", Xml.SelectSingleNode("//EnTetePES/IdPost/@V").Value)
        Assert.Equal("21750001600019", Xml.SelectSingleNode("//EnTetePES/IdColl/@V").Value)
        Assert.Equal("001", Xml.SelectSingleNode("//EnTetePES/CodCol/@V").Value)

        Dim PJs = Xml.SelectNodes("/PES_Aller/PES_PJ/PJ")
        Assert.Equal(2, PJs.Count)
        Assert.Equal(Convert.ToBase64String(Pdf), PJs(0).SelectSingleNode("Contenu/Fichier").InnerText)
        Assert.Equal("application/pdf", PJs(0).SelectSingleNode("Contenu/Fichier/@MIMEType").Value)
        Assert.Equal("A1", PJs(0).SelectSingleNode("IdUnique/@V").Value)
        Assert.Equal(Convert.ToBase64String(Xls), PJs(1).SelectSingleNode("Contenu/Fichier").InnerText)
        Assert.Equal("application/excel", PJs(1).SelectSingleNode("Contenu/Fichier/@MIMEType").Value)
        Assert.Equal("02", PJs(1).SelectSingleNode("RefCompta/TypeObjet/@V").Value)
        For Each PJ As XmlNode In PJs
            Assert.Equal("42", PJ.SelectSingleNode("RefCompta/Identifiant/@V").Value)
        Next

        ' The message shows a lower-case c:\helios\ path and the name without .xml.
        Assert.Equal("Hélios|Le fichier est mémorisé sur :" & vbCrLf & "c:\helios\" & Path.GetFileNameWithoutExtension(Nom), Messages.Single())
    End Sub
    <Fact>
    Public Sub UnreadableRecetteAlShowsAnErrorAndWritesNothing()
        ' With no arguments and no RECETTEAl written, the failure is reported in a box with an
        ' empty caption.
        Lancer()

        Assert.Equal("|Erreur ouverture Fichier RECETTEAl", Messages.Single())
        Assert.Empty(FichiersEcrits())
    End Sub

    <Fact>
    Public Sub EmptyRecetteAlStopsSilently()
        Ecrire("RECETTEAl", "")

        Lancer(Dossier & "docs/", "2024", "42")

        Assert.Empty(Messages)
        Assert.Empty(FichiersEcrits())
    End Sub

    <Fact>
    Public Sub MissingRecettePJStillWritesEnvelopeAndHeader()
        ' An empty FinJur and no RECETTEPJ still produce a file, but with no PES_PJ element.
        EcrireEnTete("")

        Lancer(Dossier & "docs/", "2024", "42")

        Dim Xml = Sortie()
        Assert.NotNull(Xml.SelectSingleNode("/PES_Aller/Enveloppe/Parametres/NomFic"))
        Assert.Equal("0750000", Xml.SelectSingleNode("/PES_Aller/EnTetePES/IdPost/@V").Value)
        Assert.Null(Xml.SelectSingleNode("/PES_Aller/PES_PJ"))
        Assert.StartsWith("Hélios|", Messages.Single())
    End Sub

    <Fact>
    Public Sub MissingAttachmentFileShowsAnErrorAndWritesNothing()
        EcrireEnTete("")
        Ecrire("RECETTEPJ", "01|x|A1|nom1|Facture mars|f1.pdf" & vbLf & "02|x|C3|nom3|Absente|absente.pdf" & vbLf)
        ' Only the first attachment exists, yet the missing C3 file stops the export before
        ' anything is written.
        File.WriteAllBytes(Dossier & "docs/Titre/archives2024/gz/A1f1.pdf.gz", {1})

        Lancer(Dossier & "docs/", "2024", "42")

        Assert.Equal("|Erreur ouverture Fichier C3absente.pdf.gz", Messages.Single())
        Assert.Empty(FichiersEcrits())
    End Sub

    <Theory>
    <InlineData("12345678901234567890", "12345678901234567890")>
    <InlineData("   ", Nothing)>
    Public Sub FinJurIsWrittenOnlyWhenGiven(Champ As String, Attendu As String)
        EcrireEnTete(Champ)

        Lancer(Dossier & "docs/", "2024", "42")

        ' A FinJur made only of spaces gives no FinJur node, so ?.Value yields Nothing.
        Assert.Equal(Attendu, Sortie().SelectSingleNode("/PES_Aller/EnTetePES/FinJur/@V")?.Value)
    End Sub

    ' ToPJ reads the attachment at ChemDoc & "Titre\archives" & Exer & "\gz\" & id & name & ".gz".
    Private Function TypeMime(NomPJ As String) As String
        ' Sets ChemDoc and Exer directly, because ToPJ is called here without going through main.
        ChemDoc = Dossier & "docs/"
        Exer = "2024"
        File.WriteAllBytes(Dossier & "docs/Titre/archives2024/gz/A1" & NomPJ & ".gz", {1})
        Using Formulaire As New PesTitres
            Return Formulaire.ToPJ("01", "A1", "nom", "description", NomPJ).Contenu.Fichier.MIMEType
        End Using
    End Function

    <Fact>
    Public Sub ToPJTakesTheMimeTypeFromTheKnownExtensionsInBothCases()
        Dim Attendus As New Dictionary(Of String, String) From {
            {"pdf", "application/pdf"}, {"xls", "application/excel"}, {"doc", "application/msword"},
            {"docx", "application/msword"}, {"rtf", "application/rtf"}, {"xhl", "application/xhl"},
            {"jpe", "application/jpeg"}, {"jpeg", "application/jpeg"}, {"jpg", "application/jpeg"},
            {"html", "text/html"}, {"txt", "text/plain"}, {"xml", "text/xml"}}
        For Each Extension In Attendus.Keys
            Assert.Equal(Attendus(Extension), TypeMime("f." & Extension))
            Assert.Equal(Attendus(Extension), TypeMime("f." & Extension.ToUpper()))
        Next
        ' With several dots, only the text after the last one counts, so "f.v2.pdf" is treated as
        ' pdf.
        Assert.Equal("application/pdf", TypeMime("f.v2.pdf"))
    End Sub

    <Fact>
    Public Sub ToPJKeepsTheDefaultMimeTypeForAnUnknownExtension()
        ' Unknown extensions and names with no dot both keep application/typ.
        Assert.Equal("application/typ", TypeMime("f.odt"))
        Assert.Equal("application/typ", TypeMime("sansextension"))
    End Sub
End Class
