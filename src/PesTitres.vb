' Exports receipt titles to a PES Aller XML file when the form loads. TrfTitres reads two
' pipe-separated header lines from RECETTEAl and copies their fields into the V properties of the
' envelope and header objects. It then turns each line of RECETTEPJ into a PJ entry through ToPJ
' and ToRefCompta. The module values Exer, numMdt and ChemDoc, set before the form is shown, shape
' paths and references, and the graph is written once, at the end, by
' SerializeObjectUtf8AndReplace.
Imports System.IO
Imports System.Math

Public Class PesTitres
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Show, Refresh and DoEvents paint the form before the export blocks the UI thread. Closing
    ''' Recettes afterwards ends the modal dialog opened by main, so the window disappears as soon
    ''' as the export is done.
    ''' </summary>
    Private Sub PesMandats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Recettes.Show()
        Refresh()
        Application.DoEvents()
        TrfTitres()
        Application.DoEvents()
        Recettes.Close()
    End Sub
    Private Sub TrfTitres()
        Dim sense As Boolean
        Dim Ligne, RIdColl, RcodBud, FinJur, DteFic As String
        Dim CheminExp As String
        Dim NumFic, MonFich, ident As Integer
        Dim rdt As DateTime
        Dim SchPj As String
        Dim Rused As Collections.ObjectModel.Collection(Of String)
        Dim newPES_Aller As PES_Aller
        Dim CertifPesAller As String
        Dim CertifPj As Base_Chaine3
        Dim Liée As String
        Dim WUniqueID, WTypePJ As String

        newPES_Aller = New PES_Aller
        sense = True
        ' The file name is appended directly, so this variable must end with a path separator. If
        ' it is unset, Nothing concatenates as an empty string and RECETTEAl is looked up relative
        ' to the current directory.
        CheminExp = Environment.GetEnvironmentVariable("M14EXP")

        Exercice.Text = Exer
        NoBorde.Text = numMdt

        'Ouverture du fichier RECETTEAl en lecture
        NumFic = FreeFile()
        Try
            FileOpen(NumFic, CheminExp + "RECETTEAl", OpenMode.Input)
        Catch ex As System.IO.IOException
            MessageBox.Show("Erreur ouverture Fichier RECETTEAl")
            Return
        End Try

        'Lecture de la première ligne
        Ligne = LectMandat("0001", NumFic)
        If Trim(Ligne) = "" Then
            FileClose(NumFic)
            Return
        End If

        ' The first line must hold at least 13 fields because index 12 is read below. A shorter
        ' line raises IndexOutOfRangeException, which nothing here catches.
        Dim TabLigne() As String = Split(Ligne, "|")
        RIdColl = Trim(TabLigne(5))
        RcodBud = Trim(TabLigne(6))
        Role = Trim(TabLigne(7))
        CodPost = Trim(TabLigne(8))
        Ville = Trim(TabLigne(9))
        IdSignature = "ID" & Trim(TabLigne(10))
        CertifPesAller = Trim(TabLigne(11))
        ' DteFic below cuts the culture-formatted text of rdt by position, assuming dd/MM/yyyy
        ' HH:mm:ss: 05/03/2012 14:07:09 gives "-20120305-140709".
        rdt = Date.Now

        'Constituer le nom du fichier PES Aller
        DteFic = "-" & Mid(rdt, 7, 4) & Mid(rdt, 4, 2) & Strings.Left(rdt, 2) & "-" & Replace(Mid(rdt, 12, 8), ":", "")

        newPES_Aller.Enveloppe = New TEnveloppe
        newPES_Aller.Enveloppe.Parametres = New TParametres
        newPES_Aller.Enveloppe.Parametres.Version = New Base_Num2
        newPES_Aller.Enveloppe.Parametres.TypFic = New Base_Texte32
        newPES_Aller.Enveloppe.Parametres.NomFic = New Base_Texte100
        ' Version takes field 1 untrimmed, while NomFic joins trimmed fields 1 and 2 with DteFic:
        ' "2" and "ABC" give "RECETTES2ABC-20120305-140709".
        newPES_Aller.Enveloppe.Parametres.Version.V = TabLigne(1)
        newPES_Aller.Enveloppe.Parametres.TypFic.V = "RECETTES"
        newPES_Aller.Enveloppe.Parametres.NomFic.V = "RECETTES" & Trim(TabLigne(1)) & Trim(TabLigne(2)) & DteFic

        'Emetteur
        newPES_Aller.Enveloppe.Emetteur = New TCarteVisite
        newPES_Aller.Enveloppe.Emetteur.Sigle = New Base_Texte32
        newPES_Aller.Enveloppe.Emetteur.Adresse = New Base_Texte38
        newPES_Aller.Enveloppe.Emetteur.Sigle.V = "EMETTEUR - EXEMPLEVILLE"
        newPES_Aller.Enveloppe.Emetteur.Adresse.V = TabLigne(12)
        ' SchPj is the output file name without extension: fields 2 "ABC" and 3 "01" with numMdt
        ' "15" give "RECETTES-ABC-01-PJTitre-15-Du-20120305-140709".
        SchPj = "RECETTES-" & Trim(TabLigne(2)) & "-" & Trim(TabLigne(3)) & "-PJTitre-" & numMdt & "-Du" & DteFic

        ' The file is closed whether or not this second line is blank, and a blank line again ends
        ' the export without output.
        Ligne = LectMandat("0002", NumFic)
        FileClose(NumFic)
        If Trim(Ligne) = "" Then
            Return
        End If

        TabLigne = Split(Ligne, "|")
        ' The second line needs at least 8 fields. Field 1 is the date, 2 to 6 fill the header
        ' texts and identifiers, and 7 is the optional FinJur.
        Budget.Text = TabLigne(4)
        Refresh()

        newPES_Aller.EnTetePES = New TEnTetePES
        newPES_Aller.EnTetePES.IdPost = New Base_Texte7
        newPES_Aller.EnTetePES.IdColl = New Base_Num14
        newPES_Aller.EnTetePES.CodCol = New Base_Alphanum3
        newPES_Aller.EnTetePES.CodBud = New Base_Alphanum2
        newPES_Aller.EnTetePES.LibelleColBud = New Base_Texte38

        newPES_Aller.EnTetePES.DteStr = ToBase_Date(TabLigne(1))
        newPES_Aller.EnTetePES.IdPost.V = TabLigne(2)
        newPES_Aller.EnTetePES.IdColl.V = TabLigne(6)
        If Trim(TabLigne(7)) <> "" Then
            newPES_Aller.EnTetePES.FinJur = New Base_Num20
            newPES_Aller.EnTetePES.FinJur.V = TabLigne(7)
        End If
        newPES_Aller.EnTetePES.CodCol.V = TabLigne(3)
        newPES_Aller.EnTetePES.CodBud.V = TabLigne(4)
        newPES_Aller.EnTetePES.LibelleColBud.V = TabLigne(5)
        Budget.Text = TabLigne(4)
        ' RECETTEAl is closed by now, so FreeFile may return the same file number.
        NumFic = FreeFile()
        ident = 0

        Try
            ' If RECETTEPJ cannot be opened, the outer Catch swallows the IOException and the XML
            ' is still written, just without a PES_PJ block.
            FileOpen(NumFic, CheminExp + "RECETTEPJ", OpenMode.Input)
            Try
                Ligne = LineInput(NumFic)
            Catch
                Ligne = ""
            End Try
            Contenu.Text = Ligne
            Refresh()
            Application.DoEvents()

            ' PES_PJ is created only when the first attachment line is non-blank, and the first
            ' blank line ends the loop, so lines after it are ignored.
            If Trim(Ligne) <> "" Then
                newPES_Aller.PES_PJ = New TPES_PJs
                newPES_Aller.PES_PJ.EnTetePES_PJ = New TPES_PJsEnTetePES_PJ
                newPES_Aller.PES_PJ.EnTetePES_PJ.IdVer = New Base_Num2
                newPES_Aller.PES_PJ.EnTetePES_PJ.IdVer.V = "1"
                While Trim(Ligne) <> ""
                    ' ident counts the entries filled so far, and the array grows by one before
                    ' each line, so after three lines PJ has indexes 0 to 2.
                    If ident = 0 Then
                        ReDim newPES_Aller.PES_PJ.PJ(ident)
                    Else
                        ReDim Preserve newPES_Aller.PES_PJ.PJ(ident)
                    End If
                    TabLigne = Split(Ligne, "|")
                    ' Each attachment line needs at least six fields. Field 0 becomes the
                    ' reference TypeObjet, 2 the unique id, 4 the description and 5 the compressed
                    ' file name.
                    ' An attachment whose compressed file cannot be read stops the export, and
                    ' nothing is written.
                    Try
                        newPES_Aller.PES_PJ.PJ(ident) = ToPJ(TabLigne(0), TabLigne(2), TabLigne(3), TabLigne(4), TabLigne(5))
                    Catch ex As System.IO.IOException
                        FileClose(NumFic)
                        MessageBox.Show("Erreur ouverture Fichier " & TabLigne(2) & TabLigne(5) & ".gz")
                        Return
                    End Try

                    'Ligne suivante
                    Try
                        Ligne = LineInput(NumFic)
                    Catch
                        Ligne = ""
                    End Try
                    Contenu.Text = Ligne
                    Refresh()
                    Threading.Thread.Sleep(1000)
                    Application.DoEvents()
                    ident += 1
                End While
            End If
            FileClose(NumFic)

        Catch ex As System.IO.IOException
        End Try

        'Ecriture physique du fichier PES Aller
        SerializeObjectUtf8AndReplace("C:\Helios\" & SchPj & ".xml", newPES_Aller)
        ' The XML goes to C:\Helios\ plus SchPj plus ".xml", replacing any file of that name,
        ' while the message shows the path without the extension.
        MessageBox.Show("Le fichier est mémorisé sur :" & vbCrLf & "c:\helios\" & SchPj, "Hélios", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' CDate parses with the current culture, so the same text can give different dates on
    ''' differently configured machines. Unparsable text throws InvalidCastException to the caller.
    ''' </summary>
    Public Function ToBase_Date(ByVal aDate As String) As Base_Date
        Dim base As New Base_Date
        base.V = CDate(aDate)
        Return base
    End Function
    ''' <summary>
    ''' Builds one attachment entry. It picks a MIME type from the compressed file name's extension,
    ''' reads the .gz bytes found under ChemDoc for the current Exer, fills the descriptive fields
    ''' and adds a single accounting reference.
    ''' </summary>
    Public Function ToPJ(ByVal TContenu As String, ByVal TIdUnique As String, ByVal TNomPJ As String, ByVal TDescription As String, ByVal TNomPJGz As String) As TPES_PJsPJ
        Dim PJ As New TPES_PJsPJ
        Dim Read As BinaryReader
        Dim Fs As FileStream
        PJ.Contenu = New TPES_PJContenu
        Dim PJct As New TPES_PJContenuFichier
        ' This default is kept for any extension not matched below. Matching is case-sensitive and
        ' accepts only all-lower or all-upper forms, so "Pdf" keeps "application/typ".
        PJct.MIMEType = "application/typ"

        ' Extension is the text after the last dot, so "a.b.pdf" yields "pdf". A name with no dot
        ' has none and keeps the default.
        Dim Extension As String = Mid(Path.GetExtension(TNomPJGz), 2)
        If Extension = "pdf" Or Extension = "PDF" Then
            PJct.MIMEType = "application/pdf"
        End If
        If Extension = "xls" Or Extension = "XLS" Then
            PJct.MIMEType = "application/excel"
        End If
        If Extension = "doc" Or Extension = "docx" Then
            PJct.MIMEType = "application/msword"
        End If
        If Extension = "DOC" Or Extension = "DOCX" Then
            PJct.MIMEType = "application/msword"
        End If
        If Extension = "rtf" Or Extension = "RTF" Then
            PJct.MIMEType = "application/rtf"
        End If
        If Extension = "xhl" Or Extension = "XHL" Then
            PJct.MIMEType = "application/xhl"
        End If
        If Extension = "jpe" Or Extension = "jpeg" Or Extension = "jpg" Then
            PJct.MIMEType = "application/jpeg"
        End If
        If Extension = "JPE" Or Extension = "JPEG" Or Extension = "JPG" Then
            PJct.MIMEType = "application/jpeg"
        End If
        If Extension = "html" Or Extension = "HTML" Then
            PJct.MIMEType = "text/html"
        End If
        If Extension = "txt" Or Extension = "TXT" Then
            PJct.MIMEType = "text/plain"
        End If
        If Extension = "xml" Or Extension = "XML" Then
            PJct.MIMEType = "text/xml"
        End If
        Dim GzFic As String = ChemDoc + "Titre\archives" + Exer + "\gz\" + TIdUnique + TNomPJGz + ".gz"

        ' The path is ChemDoc & "Titre\archives" & Exer & "\gz\" & id & name & ".gz". For example,
        ' "s:\bdd\PJ\", "2012", "A1" and "f.pdf" give
        ' "s:\bdd\PJ\Titre\archives2012\gz\A1f.pdf.gz". FileShare.ReadWrite allows the read while
        ' another process holds the file open for writing, and the file is read again until its
        ' length stops changing.
        Fs = New FileStream(GzFic, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Read = New BinaryReader(Fs)     ' Créer un objet BinaryReader  
        PJct.Value = Read.ReadBytes(Fs.Length)
        While Fs.Length <> PJct.Value.Length
            Threading.Thread.Sleep(10)
            ' Rewinding makes each new read start at the file's beginning rather than continue
            ' where the last read stopped.
            Fs.Position = 0
            PJct.Value = Read.ReadBytes(Fs.Length)
        End While
        Read.Close()  ' Fermer le flux - libérer les ressources  
        PJ.Contenu.Fichier = PJct

        'Description PJ
        PJ.IdUnique = New Base_Alphanum50
        PJ.NomPJ = New Base_Texte100
        PJ.TypePJ = New Base_Alphanum3
        PJ.Description = New Base_Texte250


        PJ.IdUnique.V = TIdUnique
        ' NomPJ takes the same name used to build the .gz path, so the written name is that file's
        ' name without ".gz".
        PJ.NomPJ.V = TNomPJGz
        PJ.TypePJ.V = "003"
        PJ.Description.V = TDescription


        'Référence Compta
        ReDim PJ.RefCompta(0)
        PJ.RefCompta(0) = ToRefCompta(TContenu, numMdt)
        Return PJ
    End Function
    Public Function ToRefCompta(ByVal RtypBor As String, ByVal RindMdt As String) As TPES_RefCompta
        Dim RefCom As New TPES_RefCompta
        RefCom.Domaine = New TDomaine
        RefCom.Exercice = New Base_Annee
        RefCom.TypeObjet = New Base_Num2
        RefCom.Identifiant = New Base_Alphanum20
        RefCom.Domaine.V = TDomaineV.Item02
        RefCom.Exercice.V = Exer
        RefCom.TypeObjet.V = RtypBor
        RefCom.Identifiant.V = RindMdt
        Return RefCom
    End Function
    ''' <summary>
    ''' Reads the next line sequentially, so callers must call it in file order. Any exception, end
    ''' of file included, gives "", which callers treat as no more data.
    ''' </summary>
    Public Function LectMandat(ByVal [Type] As String, ByVal Nofich As Integer) As String
        Dim Ligne As String
        Try
            Ligne = LineInput(Nofich)
        Catch
            Ligne = ""
        End Try
        Contenu.Text = Ligne
        Refresh()
        Application.DoEvents()
        Return Ligne
    End Function

End Class
