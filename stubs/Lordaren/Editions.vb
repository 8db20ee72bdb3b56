' Stand-in for the Lordaren.BusinessLogic.Editions and Lordaren.Core.UI libraries (the outside
' system's mailings and the UI workers of its mailing screens, not to be had here), over the
' in-memory store. The printer is a plain stand-in: each letter is a text file in a folder.
Imports System.ComponentModel
Imports System.IO
Imports GallaTor.Data
Imports GallaTor.Objets.Editions
Imports GallaTor.Objets.References
Imports GallaTor.UI.Core
Imports InMemoryDatabase
Imports Lordaren.Apps.GestIpg
Imports Lordaren.BusinessLogic.Editions
Imports Lordaren.InterServices.Objets

Namespace Lordaren.BusinessLogic.Editions

    ''' <summary>Where the printer stand-in writes its letters.</summary>
    Public Class EditionSettings
        Public Property DossierImpression As String = Path.Combine(Path.GetTempPath(), "editions")
    End Class

    ''' <summary>A letter template of one year and organisation.</summary>
    Public Class ModeleEdition
        Inherits BaseModeleEdition
        Public Property Annee As Integer
        Public Property IdOrganisme As String
        Public Property AvecSuiviReponse As Boolean
        Public Property AutoriseChoixSuivi As Boolean
        ''' <summary>The livestock categories the template is for (HCP, CPL, CPV, CPLV); empty for all.</summary>
        Public Property Categories As New List(Of String)
    End Class

    ''' <summary>A letter sent, as the mailing history keeps it. Rank 1 is the letter, the next ranks its reminders.</summary>
    Public Class EditionHistorique
        Public Property IdHistorique As Integer
        Public Property IdEdition As Integer
        Public Property Annee As Integer
        Public Property IdentifiantTiers As String
        Public Property DateHeureEdition As Date
        Public Property Rang As Integer
        Public Property SuiviReponse As Boolean
        Public Property CodeReponse As String = String.Empty
    End Class

    ''' <summary>
    ''' The rows of a mailing. Their columns are those of one type whatever the rows' own class, so
    ''' a grid bound while the list is empty keeps its columns when the first row arrives.
    ''' </summary>
    Public Class LignesPublipostage
        Inherits BindingList(Of ITiersInformation)
        Implements ITypedList

        Private ReadOnly _Type As Type

        Public Sub New(type As Type)
            _Type = type
        End Sub

        Public Function GetItemProperties(accessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            Return TypeDescriptor.GetProperties(_Type)
        End Function

        Public Function GetListName(accessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
            Return _Type.Name
        End Function

    End Class

    ''' <summary>One mailing run: a template, a year and the rows of its recipients.</summary>
    Public Class Publipostage
        Implements IDataLoadNotifier

        Private ReadOnly _Settings As EditionSettings

        Public Event BeginExecQuery As EventHandler(Of BeginExecQueryEventArgs) Implements IDataLoadNotifier.BeginExecQuery
        Public Event BeginLoadData As EventHandler(Of BeginLoadDataEventArgs) Implements IDataLoadNotifier.BeginLoadData

        Public Sub New(modele As ModeleEdition, annee As Integer, items As LignesPublipostage, settings As EditionSettings)
            Me.Modele = modele
            Me.Annee = annee
            Me.Items = items
            _Settings = settings
            AvecSuiviReponse = modele.AvecSuiviReponse
            AutoriseChoixSuivi = modele.AutoriseChoixSuivi
        End Sub

        Public ReadOnly Property Modele As ModeleEdition
        Public ReadOnly Property Annee As Integer
        ''' <summary>The rows shown by the screen, the very list its grid is bound to.</summary>
        Public ReadOnly Property Items As LignesPublipostage
        Public Property AvecSuiviReponse As Boolean
        Public ReadOnly Property AutoriseChoixSuivi As Boolean
        Public ReadOnly Property IsPrinting As Boolean

        Public ReadOnly Property NombreTotal As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property NombreTotalSelectionne As Integer
            Get
                Return Selection.Count()
            End Get
        End Property

        Public ReadOnly Property NombreTotalRelance As Integer
            Get
                Return Items.OfType(Of VueEdition)().Count()
            End Get
        End Property

        Public ReadOnly Property NombreTotalRelanceSelectionne As Integer
            Get
                Return Selection.OfType(Of VueEdition)().Count()
            End Get
        End Property

        Private ReadOnly Property Selection As IEnumerable(Of ITiersInformation)
            Get
                Return Items.Where(Function(i) i.Selected).ToList()
            End Get
        End Property

        Public Sub SelectAll()
            Cocher(True)
        End Sub

        Public Sub SelectNone()
            Cocher(False)
        End Sub

        Private Sub Cocher(valeur As Boolean)
            For Each ligne In Items
                ligne.Selected = valeur
            Next
            Items.ResetBindings()
        End Sub

        ''' <summary>
        ''' Prints the letter of each ticked recipient and records it in the history; a row that is
        ''' a letter of the history already is printed again as it is.
        ''' </summary>
        Public Sub Print()
            Imprime(Function(ligne) If(TryCast(ligne, VueEdition)?.Historique, NouvelleLettre(ligne)))
        End Sub

        ''' <summary>Prints and records a reminder, of the next rank, to each ticked letter of the history.</summary>
        Public Sub PrintRelance()
            Imprime(AddressOf Relance)
        End Sub

        Private Sub Imprime(lettreDe As Func(Of ITiersInformation, EditionHistorique))
            _IsPrinting = True
            Try
                RaiseEvent BeginLoadData(Me, New BeginLoadDataEventArgs())
                For Each ligne In Selection
                    Dim lettre = lettreDe(ligne)
                    If lettre Is Nothing Then Continue For
                    If lettre.IdHistorique = 0 Then
                        lettre.IdHistorique = If(Store.Editions.Count = 0, 1, Store.Editions.Max(Function(h) h.IdHistorique) + 1)
                        Store.Editions.Add(lettre)
                    End If
                    Ecrire(lettre, _Settings)
                Next
            Finally
                _IsPrinting = False
            End Try
        End Sub

        Private Function NouvelleLettre(ligne As ITiersInformation) As EditionHistorique
            Return New EditionHistorique With {
                .IdEdition = Modele.IdEdition, .Annee = Annee, .IdentifiantTiers = ligne.IdentifiantTiers,
                .DateHeureEdition = Date.Now, .Rang = 1, .SuiviReponse = AvecSuiviReponse}
        End Function

        Private Function Relance(ligne As ITiersInformation) As EditionHistorique
            Dim vue = TryCast(ligne, VueEdition)
            If vue Is Nothing Then Return Nothing
            Dim envoi = vue.Historique
            Dim rang = Store.Editions.Where(Function(h) h.IdEdition = envoi.IdEdition AndAlso h.IdentifiantTiers = envoi.IdentifiantTiers).Max(Function(h) h.Rang)
            Return New EditionHistorique With {
                .IdEdition = envoi.IdEdition, .Annee = envoi.Annee, .IdentifiantTiers = envoi.IdentifiantTiers,
                .DateHeureEdition = Date.Now, .Rang = rang + 1, .SuiviReponse = True}
        End Function

        ''' <summary>The printer's stand-in: the letter as a text file in the settings' folder.</summary>
        Friend Shared Sub Ecrire(lettre As EditionHistorique, settings As EditionSettings)
            Dim modele = Store.Modeles.First(Function(m) m.IdEdition = lettre.IdEdition)
            Dim tiers = TrouveTiers(lettre.IdentifiantTiers)
            Directory.CreateDirectory(settings.DossierImpression)
            Dim nom = String.Format("{0:yyyyMMdd-HHmmssfff}-{1}-{2}-{3}.txt", Date.Now, modele.CodeModele, lettre.IdentifiantTiers, lettre.Rang)
            File.WriteAllLines(Path.Combine(settings.DossierImpression, nom), {
                "Courrier : " & modele.Titre & " (modèle " & modele.CodeModele & ")",
                "Année : " & lettre.Annee,
                "Destinataire : " & lettre.IdentifiantTiers & " " & tiers?.Denomination,
                "Commune : " & tiers?.Commune,
                If(lettre.Rang > 1, "Relance n° " & (lettre.Rang - 1), "Premier envoi"),
                "Date : " & lettre.DateHeureEdition.ToString("dd/MM/yyyy")})
        End Sub

    End Class

    ''' <summary>A letter of the history as the screens list it, read from the store.</summary>
    Public Class VueEdition
        Inherits BaseEditHistoView

        ''' <param name="permis">The organisations the user may act for; Nothing for all.</param>
        Public Sub New(historique As EditionHistorique, Optional permis As IEnumerable(Of String) = Nothing)
            Me.Historique = historique
            Dim modele = Store.Modeles.FirstOrDefault(Function(m) m.IdEdition = historique.IdEdition)
            Dim tiers = TrouveTiers(historique.IdentifiantTiers)
            Dim autorise = modele IsNot Nothing AndAlso (permis Is Nothing OrElse permis.Contains(modele.IdOrganisme))
            IdentifiantTiers = historique.IdentifiantTiers
            DenominationTiers = tiers?.Denomination
            CommuneTiers = tiers?.Commune
            Me.Modele = modele
            CodeOrganisme = modele?.IdOrganisme
            AnneeNotation4Chiffes = historique.Annee.ToString("0000")
            DateHeureEdition = historique.DateHeureEdition
            LibelleTypeEdition = If(historique.Rang > 1, "Relance", "Courrier")
            LibelleRelance = If(historique.Rang > 1, "Relance n° " & (historique.Rang - 1), String.Empty)
            SuiviReponse = historique.SuiviReponse
            CodeReponse = historique.CodeReponse
            LibelleSuivi = If(Not SuiviReponse, "Sans suivi", If(CodeReponse.Length = 0, "En attente", "Réponse " & CodeReponse))
            IsDefinedEdit = modele IsNot Nothing
            IsDefinedSuivi = IsDefinedEdit AndAlso modele.AvecSuiviReponse
            EstDernierRang = Not Store.Editions.Any(Function(h) h.IdEdition = historique.IdEdition AndAlso h.IdentifiantTiers = historique.IdentifiantTiers AndAlso h.Rang > historique.Rang)
            IsAllowedModification = autorise
            IsAllowedSuppression = autorise AndAlso CodeReponse.Length = 0
        End Sub

        Public ReadOnly Property Historique As EditionHistorique

    End Class

    Friend Module Courriers

        ''' <summary>The latest record of a tiers by its formatted number, or Nothing.</summary>
        Friend Function TrouveTiers(identifiant As String) As Tiers
            Return Store.Tiers.Where(Function(t) t.NumeroTiers.ToString() = identifiant).OrderByDescending(Function(t) t.DateDebutActivite).FirstOrDefault()
        End Function

        ''' <summary>Whether a departement lies in a zone: the whole country, a region, or itself.</summary>
        Friend Function DansZone(dept As Departement, zone As Departement) As Boolean
            Select Case zone
                Case Departement.AllFrance : Return True
                Case Departement.Alsace : Return dept = Departement.BasRhin OrElse dept = Departement.HautRhin
            End Select
            Return dept = zone AndAlso zone <> Departement.NonDefini
        End Function

        ''' <summary>The livestock category of a tiers: CPL (milk), CPV (meat), CPLV (both), else HCP.</summary>
        Friend Function Categorie(t As Tiers) As String
            Select Case t.CategorieCheptelBovin
                Case "Lait" : Return "CPL"
                Case "Viande" : Return "CPV"
                Case "Mixte" : Return "CPLV"
            End Select
            Return "HCP"
        End Function

    End Module

End Namespace

Namespace Lordaren.Core.UI

    Public Enum LordarenDomainEnum
        NonDefini = 0
        Edition = 1
    End Enum

    ''' <summary>What every mailing screen's worker does: templates, the mailing and its rows.</summary>
    Public Interface IEditionUIWorker
        ReadOnly Property Publipostage As Publipostage
        ReadOnly Property Items As IList
        Function LoadEditions(annee As Annee, organisme As Organisme) As IEnumerable(Of BaseModeleEdition)
        Sub LoadPublipostage(modele As BaseModeleEdition, annee As Annee)
        Sub ResetPublipostage()
        Sub SelectAll()
        Sub SelectNone()
    End Interface

    Public Interface IEditionPonctuelleUIWorker
        Inherits IEditionUIWorker
        ReadOnly Property TypeTiersDefaut As TypeTiersEnum
        ReadOnly Property AllowedTiers As TiersFilterMode
        ReadOnly Property NumTiersEnabled As Boolean
        ReadOnly Property ShowSuiviReponse As Boolean
        Sub Ajouter(tiers As Tiers)
        Sub Supprimer(tiers As Tiers)
    End Interface

    Public Interface IEditionRelancesUIWorker
        Inherits IEditionUIWorker
        ''' <summary>
        ''' Replaces the rows by the last letters of the template whose tracked letters have had no
        ''' reply, sent at least nombreJours days ago, the oldest first, at most nombreMax (0: no maximum).
        ''' </summary>
        Sub RechercheRelance(nombreMax As Integer, nombreJours As Integer)
    End Interface

    Public Interface IEnregistreReponsesUIWorker
        Inherits IEditionUIWorker
        ''' <summary>Replaces the rows by the letters of the template still awaiting a reply, of tiers of the departement.</summary>
        Sub RechercheNonReponse(departement As Departement)
        ''' <summary>Records the reply on the ticked letters.</summary>
        Sub EnregistreReponse(codeReponse As String)
    End Interface

    Public Interface IHistoriqueEditionsUIWorker
        ReadOnly Property TypeTiersDefaut As TypeTiersEnum
        ReadOnly Property AllowedTiers As TiersFilterMode
        ReadOnly Property NumTiersEnabled As Boolean
        ReadOnly Property Publipostage As Publipostage
        ''' <summary>The letters sent to the tiers, the latest first; none for no tiers.</summary>
        Function RechercheEditions(tiers As Tiers) As IList
        Sub LoadPublipostage(vue As BaseEditHistoView)
        Sub Reedition(vue As BaseEditHistoView)
        Sub ResetPublipostage()
        ''' <summary>Removes a letter marked deleted from the history; whether it did.</summary>
        Function UpdateEdition(vue As BaseEditHistoView) As Boolean
    End Interface

    Public Interface IEditionMasseUIWorker
        Inherits IEditionUIWorker
        ReadOnly Property ShowSuiviReponse As Boolean
        ReadOnly Property ShowTypeElevageBovinPanel As Boolean
        ''' <summary>The zone an organisation mails to, or NonDefini.</summary>
        Function DepartementOrganisme(organisme As Organisme) As Departement
        ''' <summary>
        ''' Replaces the rows by the active tiers of the departement within the organisation's zone, of
        ''' the ticked categories (all when none) and the template's, at most nombreMax (0: no maximum).
        ''' </summary>
        Sub RechercheDestinataires(organisme As Organisme, departement As Departement, categories As IEnumerable(Of String), nombreMax As Integer)
    End Interface

    ''' <summary>The templates of the store and one mailing at a time.</summary>
    Public MustInherit Class EditionUIWorker
        Implements IEditionUIWorker

        Protected ReadOnly Settings As EditionSettings
        Private _Items As New LignesPublipostage(GetType(ITiersInformation))

        Protected Sub New(settings As EditionSettings)
            Me.Settings = settings
        End Sub

        Public ReadOnly Property Publipostage As Publipostage Implements IEditionUIWorker.Publipostage

        Public ReadOnly Property Items As IList Implements IEditionUIWorker.Items
            Get
                Return _Items
            End Get
        End Property

        Public Function LoadEditions(annee As Annee, organisme As Organisme) As IEnumerable(Of BaseModeleEdition) Implements IEditionUIWorker.LoadEditions
            Return Store.Modeles.Where(Function(m) m.Annee = annee.Valeur AndAlso m.IdOrganisme = organisme.IdOrganisme AndAlso Propose(m)).
                OrderBy(Function(m) m.CodeModele).Cast(Of BaseModeleEdition)().ToList()
        End Function

        ''' <summary>Whether this screen offers the template.</summary>
        Protected Overridable Function Propose(modele As ModeleEdition) As Boolean
            Return True
        End Function

        ''' <summary>The type whose properties are the columns of the rows.</summary>
        Protected Overridable ReadOnly Property TypeLignes As Type = GetType(ITiersInformation)

        Public Overridable Sub LoadPublipostage(modele As BaseModeleEdition, annee As Annee) Implements IEditionUIWorker.LoadPublipostage
            _Items = New LignesPublipostage(TypeLignes)
            _Publipostage = New Publipostage(DirectCast(modele, ModeleEdition), annee.Valeur, _Items, Settings)
        End Sub

        Public Sub ResetPublipostage() Implements IEditionUIWorker.ResetPublipostage
            _Publipostage = Nothing
            _Items = New LignesPublipostage(GetType(ITiersInformation))
        End Sub

        ''' <summary>Makes rows the mailing's rows, ticked or not, in place of the current ones.</summary>
        Protected Sub Remplace(lignes As IEnumerable(Of ITiersInformation), Optional cocher As Boolean = True)
            _Items.Clear()
            For Each ligne In lignes
                ligne.Selected = cocher
                _Items.Add(ligne)
            Next
        End Sub

        ''' <summary>The last letter to each recipient of the template whose tracked letters have had no reply.</summary>
        Protected Function SansReponse() As IEnumerable(Of EditionHistorique)
            Return Store.Editions.Where(Function(h) h.IdEdition = Publipostage.Modele.IdEdition AndAlso h.SuiviReponse).
                GroupBy(Function(h) h.IdentifiantTiers).
                Where(Function(g) g.All(Function(h) h.CodeReponse.Length = 0)).
                Select(Function(g) g.OrderBy(Function(h) h.Rang).Last())
        End Function

        Public Sub SelectAll() Implements IEditionUIWorker.SelectAll
            Publipostage?.SelectAll()
        End Sub

        Public Sub SelectNone() Implements IEditionUIWorker.SelectNone
            Publipostage?.SelectNone()
        End Sub

    End Class

    ''' <summary>The one-off mailing: tiers added one by one.</summary>
    Public Class EditionPonctuelleUIWorker
        Inherits EditionUIWorker
        Implements IEditionPonctuelleUIWorker

        Public Sub New(settings As EditionSettings)
            MyBase.New(settings)
        End Sub

        Public Property TypeTiersDefaut As TypeTiersEnum = TypeTiersEnum.Cheptel Implements IEditionPonctuelleUIWorker.TypeTiersDefaut
        Public Property AllowedTiers As TiersFilterMode = TiersFilterMode.Individus Implements IEditionPonctuelleUIWorker.AllowedTiers
        Public Property NumTiersEnabled As Boolean = True Implements IEditionPonctuelleUIWorker.NumTiersEnabled
        Public Property ShowSuiviReponse As Boolean = True Implements IEditionPonctuelleUIWorker.ShowSuiviReponse

        ''' <summary>Adds the tiers, ticked, unless there is no mailing, no tiers, or it is listed already.</summary>
        Public Sub Ajouter(tiers As Tiers) Implements IEditionPonctuelleUIWorker.Ajouter
            If Publipostage Is Nothing OrElse tiers Is Nothing OrElse Items.Contains(tiers) Then Exit Sub
            tiers.Selected = True
            Items.Add(tiers)
        End Sub

        Public Sub Supprimer(tiers As Tiers) Implements IEditionPonctuelleUIWorker.Supprimer
            Items.Remove(tiers)
        End Sub

    End Class

    ''' <summary>The bulk mailing: the active tiers of a zone and of livestock categories.</summary>
    Public Class EditionMasseUIWorker
        Inherits EditionUIWorker
        Implements IEditionMasseUIWorker

        Public Sub New(settings As EditionSettings)
            MyBase.New(settings)
        End Sub

        Public Property ShowSuiviReponse As Boolean = True Implements IEditionMasseUIWorker.ShowSuiviReponse
        Public Property ShowTypeElevageBovinPanel As Boolean = True Implements IEditionMasseUIWorker.ShowTypeElevageBovinPanel

        Public Function DepartementOrganisme(organisme As Organisme) As Departement Implements IEditionMasseUIWorker.DepartementOrganisme
            If organisme Is Nothing Then Return Departement.NonDefini
            Return Store.ZonesOrganismes.FirstOrDefault(Function(z) z.Key = organisme.IdOrganisme).Value
        End Function

        Public Sub RechercheDestinataires(organisme As Organisme, departement As Departement, categories As IEnumerable(Of String), nombreMax As Integer) Implements IEditionMasseUIWorker.RechercheDestinataires
            If Publipostage Is Nothing Then Exit Sub
            Dim cochees = If(categories, {}).ToList()
            Dim duModele = Publipostage.Modele.Categories
            Dim zone = DepartementOrganisme(organisme)
            Dim trouves = Store.Tiers.Where(Function(t) t.DateFinActivite = Nothing AndAlso DansZone(t.Departement, departement) AndAlso DansZone(t.Departement, zone) AndAlso
                                                (cochees.Count = 0 OrElse cochees.Contains(Categorie(t))) AndAlso
                                                (duModele.Count = 0 OrElse duModele.Contains(Categorie(t)))).
                OrderBy(Function(t) t.NumeroTiers.ToString())
            Remplace(If(nombreMax > 0, trouves.Take(nombreMax), trouves))
        End Sub

    End Class

    ''' <summary>The reminders of a tracked template.</summary>
    Public Class EditionRelancesUIWorker
        Inherits EditionUIWorker
        Implements IEditionRelancesUIWorker

        Public Sub New(settings As EditionSettings)
            MyBase.New(settings)
        End Sub

        Protected Overrides Function Propose(modele As ModeleEdition) As Boolean
            Return modele.AvecSuiviReponse
        End Function

        Public Sub RechercheRelance(nombreMax As Integer, nombreJours As Integer) Implements IEditionRelancesUIWorker.RechercheRelance
            If Publipostage Is Nothing Then Exit Sub
            Dim limite = Date.Now.AddDays(-nombreJours)
            Dim dues = SansReponse().Where(Function(h) h.DateHeureEdition <= limite).OrderBy(Function(h) h.DateHeureEdition)
            Remplace(If(nombreMax > 0, dues.Take(nombreMax), dues).Select(Function(h) New VueEdition(h)))
        End Sub

    End Class

    ''' <summary>The replies to a tracked template.</summary>
    Public Class EnregistreReponsesUIWorker
        Inherits EditionUIWorker
        Implements IEnregistreReponsesUIWorker

        Public Sub New(settings As EditionSettings)
            MyBase.New(settings)
        End Sub

        Protected Overrides Function Propose(modele As ModeleEdition) As Boolean
            Return modele.AvecSuiviReponse
        End Function

        Protected Overrides ReadOnly Property TypeLignes As Type = GetType(BaseEditHistoView)

        Public Sub RechercheNonReponse(departement As Departement) Implements IEnregistreReponsesUIWorker.RechercheNonReponse
            If Publipostage Is Nothing Then Exit Sub
            Dim attendues = SansReponse().Where(Function(h)
                                                    Dim t = TrouveTiers(h.IdentifiantTiers)
                                                    Return t IsNot Nothing AndAlso DansZone(t.Departement, departement)
                                                End Function)
            Remplace(attendues.OrderBy(Function(h) h.IdentifiantTiers).Select(Function(h) New VueEdition(h)), False)
        End Sub

        Public Sub EnregistreReponse(codeReponse As String) Implements IEnregistreReponsesUIWorker.EnregistreReponse
            For Each vue In Items.OfType(Of VueEdition)().Where(Function(v) v.Selected)
                vue.Historique.CodeReponse = codeReponse
                vue.CodeReponse = codeReponse
            Next
        End Sub

    End Class

    ''' <summary>The letters sent to one tiers: reprint and removal.</summary>
    Public Class HistoriqueEditionsUIWorker
        Implements IHistoriqueEditionsUIWorker

        Private ReadOnly _Settings As EditionSettings
        Private ReadOnly _Runtime As GestIpgRuntimeSettings

        Public Sub New(settings As EditionSettings, runtime As GestIpgRuntimeSettings)
            _Settings = settings
            _Runtime = runtime
        End Sub

        Public Property TypeTiersDefaut As TypeTiersEnum = TypeTiersEnum.Cheptel Implements IHistoriqueEditionsUIWorker.TypeTiersDefaut
        Public Property AllowedTiers As TiersFilterMode = TiersFilterMode.Individus Implements IHistoriqueEditionsUIWorker.AllowedTiers
        Public Property NumTiersEnabled As Boolean = True Implements IHistoriqueEditionsUIWorker.NumTiersEnabled
        Public ReadOnly Property Publipostage As Publipostage Implements IHistoriqueEditionsUIWorker.Publipostage

        ''' <summary>The letters of the tiers; the signed-in user may reprint or remove those of his organisations.</summary>
        Public Function RechercheEditions(tiers As Tiers) As IList Implements IHistoriqueEditionsUIWorker.RechercheEditions
            Dim vues As New LignesPublipostage(GetType(BaseEditHistoView))
            If tiers Is Nothing Then Return vues
            Dim permis = If(_Runtime.User?.AllowedOrganismes, New List(Of String))
            For Each envoi In Store.Editions.Where(Function(h) h.IdentifiantTiers = tiers.IdentifiantTiers).OrderByDescending(Function(h) h.DateHeureEdition)
                vues.Add(New VueEdition(envoi, permis))
            Next
            Return vues
        End Function

        Public Sub LoadPublipostage(vue As BaseEditHistoView) Implements IHistoriqueEditionsUIWorker.LoadPublipostage
            Dim envoi = DirectCast(vue, VueEdition).Historique
            _Publipostage = New Publipostage(DirectCast(vue.Modele, ModeleEdition), envoi.Annee, New LignesPublipostage(GetType(BaseEditHistoView)), _Settings)
        End Sub

        Public Sub Reedition(vue As BaseEditHistoView) Implements IHistoriqueEditionsUIWorker.Reedition
            Publipostage.Items.Clear()
            vue.Selected = True
            Publipostage.Items.Add(vue)
            Publipostage.Print()
        End Sub

        Public Sub ResetPublipostage() Implements IHistoriqueEditionsUIWorker.ResetPublipostage
            _Publipostage = Nothing
        End Sub

        Public Function UpdateEdition(vue As BaseEditHistoView) As Boolean Implements IHistoriqueEditionsUIWorker.UpdateEdition
            Return vue.IsDeleted AndAlso Store.Editions.Remove(DirectCast(vue, VueEdition).Historique)
        End Function

    End Class

End Namespace

Namespace Lordaren.SharedObjects
    Public Module SharedObjectsPlaceholder
    End Module
End Namespace

Namespace Lordaren.Winforms.Forms
    Public Module WinformsFormsPlaceholder
    End Module
End Namespace
