' Stand-in for the Lordaren.Authentication.Entities and Lordaren.Apps.GestIpg libraries (the
' outside system's signed-in user and runtime settings, not to be had here).
Imports Lordaren.InterServices.Objets
Imports InMemoryDatabase

Namespace Lordaren.Authentication.Entities

    ''' <summary>The user signed in to the application.</summary>
    Public Class User

        Public Sub New(login As String, defaultTiersType As TypeTiersEnum, idOrganisme As String, allowedOrganismes As IEnumerable(Of String))
            Me.Login = login
            Me.DefaultTiersType = defaultTiersType
            Me.IdOrganisme = idOrganisme
            Me.AllowedOrganismes = allowedOrganismes.ToList()
        End Sub

        Public ReadOnly Property Login As String
        Public ReadOnly Property DefaultTiersType As TypeTiersEnum
        Public ReadOnly Property IdOrganisme As String
        Public ReadOnly Property AllowedOrganismes As List(Of String)

        Public Function GiveAllowedOrganismes() As OrganismeCollection
            Return OrganismeCollection.FromStore(Function(o) AllowedOrganismes.Contains(o.IdOrganisme))
        End Function

        Public Function GiveOrganisme() As Organisme
            Return Store.Organismes.FirstOrDefault(Function(o) o.IdOrganisme = IdOrganisme)?.Copy()
        End Function

    End Class

End Namespace

Namespace Lordaren.Apps.GestIpg

    Public Class GestIpgRuntimeSettings
        Public Property User As Lordaren.Authentication.Entities.User
    End Class

End Namespace
