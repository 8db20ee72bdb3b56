' The host's part for the mailing screens: the printer's folder setting, the keyed workers, the
' screens, and the short bulk mailing screen a caller derives from BaseEditionMasse.
Imports GallaTor.Objets.Editions
Imports Lordaren.BusinessLogic.Editions
Imports Lordaren.Core.UI
Imports Lordaren.Winforms.KryptonToolkit.Forms.Editions
Imports Microsoft.Extensions.DependencyInjection

Namespace Example

    Partial Public NotInheritable Class Screens

        Private Shared Sub AddEditionServices(services As IServiceCollection)
            services.AddSingleton(New EditionSettings())
            services.AddKeyedTransient(Of IEditionPonctuelleUIWorker, EditionPonctuelleUIWorker)(LordarenDomainEnum.Edition)
            services.AddKeyedTransient(Of IEditionMasseUIWorker, EditionMasseUIWorker)(LordarenDomainEnum.Edition)
            services.AddKeyedTransient(Of IEditionRelancesUIWorker, EditionRelancesUIWorker)(LordarenDomainEnum.Edition)
            services.AddKeyedTransient(Of IEnregistreReponsesUIWorker, EnregistreReponsesUIWorker)(LordarenDomainEnum.Edition)
            services.AddKeyedTransient(Of IHistoriqueEditionsUIWorker, HistoriqueEditionsUIWorker)(LordarenDomainEnum.Edition)
        End Sub

        Public Shared Function OpenEditionPonctuelle(services As IServiceProvider) As Form
            Return New EditionPonctuelle(services) With {.AnneeDepart = 2020}
        End Function

        Public Shared Function OpenEditionMasse(services As IServiceProvider) As Form
            Return New EditionMasse(services) With {.AnneeDepart = 2020}
        End Function

        Public Shared Function OpenEditionRelances(services As IServiceProvider) As Form
            Return New EditionRelances(services) With {.Domaine = LordarenDomainEnum.Edition}
        End Function

        Public Shared Function OpenEnregistreReponses(services As IServiceProvider) As Form
            Return New EnregistreReponses(services) With {.Domaine = LordarenDomainEnum.Edition}
        End Function

        Public Shared Function OpenHistoriqueEditions(services As IServiceProvider) As Form
            Return New HistoriqueEditions(services) With {.Domaine = LordarenDomainEnum.Edition}
        End Function

    End Class

    ''' <summary>The bulk mailing of the application: the tiers of a zone and of livestock categories.</summary>
    Public NotInheritable Class EditionMasse
        Inherits BaseEditionMasse

        Public Sub New(services As IServiceProvider)
            MyBase.New(services)
        End Sub

        Protected Overrides Function InitUIWorker() As IEditionMasseUIWorker
            Return Services.GetRequiredKeyedService(Of IEditionMasseUIWorker)(LordarenDomainEnum.Edition)
        End Function

        Protected Overrides Sub OnRechercherClick()
            ConnectBaseFormEvents(UIWorker.Publipostage)
            UIWorker.RechercheDestinataires(Organisme, Departement, Categories(), NombreMaxRecherche)
            DisconnectBaseFormEvents(UIWorker.Publipostage)
            ElementsDataSource = UIWorker.Items
            CompteElements()
        End Sub

        ''' <summary>Keeps the templates made for no category in particular, or for one ticked.</summary>
        Protected Overrides Function FilterEditions(colEdit As IEnumerable(Of BaseModeleEdition)) As IEnumerable(Of BaseModeleEdition)
            Dim cochees = Categories()
            Return colEdit.Cast(Of ModeleEdition)().Where(Function(m) m.Categories.Count = 0 OrElse m.Categories.Intersect(cochees).Any()).ToList()
        End Function

        Protected Overrides Sub OnAnneeChanged()
            ' Nothing more: the base screen reloads the templates of the year.
        End Sub

        Protected Overrides Sub OnOrganismeChanged()
            ' The selector already raises this while the designer code builds it, before Load.
            If UIWorker Is Nothing Then Exit Sub
            UpdateDepartement(UIWorker.DepartementOrganisme(Organisme))
        End Sub

        Private Function Categories() As List(Of String)
            Dim cochees As New List(Of String)
            If ElevHcp Then cochees.Add("HCP")
            If ElevCpl Then cochees.Add("CPL")
            If ElevCpv Then cochees.Add("CPV")
            If ElevCplv Then cochees.Add("CPLV")
            Return cochees
        End Function

    End Class

End Namespace
