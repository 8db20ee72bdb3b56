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

        ' Zone;organisme;departement ou region
        Private Shared Sub ReadZone(f As String())
            ZonesOrganismes.Add(New KeyValuePair(Of String, Departement)(f(1), CType(CInt(f(2)), Departement)))
        End Sub

    End Class

End Namespace
