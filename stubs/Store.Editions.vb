' Stand-in for the outside system's database, mailing part: letter templates, the zone each
' organisation mails to, and the history of the letters sent.
Imports GallaTor.Objets.References
Imports Lordaren.BusinessLogic.Editions

Namespace InMemoryDatabase

    Partial Public NotInheritable Class Store

        Public Shared ReadOnly Property Modeles As New List(Of ModeleEdition)
        Public Shared ReadOnly Property ZonesOrganismes As New List(Of KeyValuePair(Of String, Departement))
        Public Shared ReadOnly Property Editions As New List(Of EditionHistorique)

        ' Modele;id;code;annee;organisme;titre;suivi des réponses;choix du suivi;réédition (1/0);categories (séparées par des virgules)
        Private Shared Sub ReadModele(f As String())
            Modeles.Add(New ModeleEdition With {
                .IdEdition = CInt(f(1)), .CodeModele = CInt(f(2)), .Annee = CInt(f(3)), .IdOrganisme = f(4), .Titre = f(5),
                .AvecSuiviReponse = f(6) = "1", .AutoriseChoixSuivi = f(7) = "1", .HasReedition = f(8) = "1",
                .Categories = f(9).Split({","c}, StringSplitOptions.RemoveEmptyEntries).ToList()})
        End Sub

        ' Edition;id;modele (id);annee;tiers;date (yyyy-MM-dd HH:mm);rang;suivi des réponses (1/0);code réponse
        Private Shared Sub ReadEdition(f As String())
            Editions.Add(New EditionHistorique With {
                .IdHistorique = CInt(f(1)), .IdEdition = CInt(f(2)), .Annee = CInt(f(3)), .IdentifiantTiers = f(4),
                .DateHeureEdition = Date.ParseExact(f(5), "yyyy-MM-dd HH:mm", Globalization.CultureInfo.InvariantCulture),
                .Rang = CInt(f(6)), .SuiviReponse = f(7) = "1", .CodeReponse = f(8)})
        End Sub

        ' Zone;organisme;departement ou region
        Private Shared Sub ReadZone(f As String())
            ZonesOrganismes.Add(New KeyValuePair(Of String, Departement)(f(1), CType(CInt(f(2)), Departement)))
        End Sub

    End Class

End Namespace
