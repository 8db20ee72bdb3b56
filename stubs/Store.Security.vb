' Stand-in for the outside system's database, security part: the applications, user accounts,
' profiles and rights of the in-memory store (stubs/Store.vb), and how the sample data fills them.
Imports Lordaren.InterServices.Objets
Imports Lordaren.Progs.Objets.Security

Namespace InMemoryDatabase

    Partial Public NotInheritable Class Store

        Public Shared ReadOnly Property Applications As New List(Of Lordaren.Authentication.Entities.Application)
        Public Shared ReadOnly Property RegisteredUsers As New List(Of RegisteredUser)
        Public Shared ReadOnly Property Profils As New List(Of Profil)
        Public Shared ReadOnly Property TypesDroit As New List(Of TypeDroit)
        Public Shared ReadOnly Property AffectationsDroit As New List(Of AffectationDroit)
        Public Shared ReadOnly Property AffectationsUsers As New List(Of AffectationUsers)

        Private Shared Sub ReadApplication(f As String())
            Applications.Add(New Lordaren.Authentication.Entities.Application(CInt(f(1)), f(2)))
        End Sub

        ' RegisteredUser;id;nom court;nom;prenom;courriel;domaine;identifiant octagri;identite
        ' windows;actif (1/0);organisme;organismes permis (separes par des virgules)
        Private Shared Sub ReadRegisteredUser(f As String())
            Dim user As New RegisteredUser(CInt(f(1))) With {
                .NomCourt = f(2), .Nom = f(3), .Prenom = f(4), .Courriel = f(5), .Domaine = f(6),
                .IdentifiantOctagri = f(7), .WindowsIdentity = f(8), .Active = f(9) = "1",
                .Organisme = Organismes.First(Function(o) o.IdOrganisme = f(10)).Copy()}
            For Each id In f(11).Split(","c)
                user.AllowedOrganismes.Add(Organismes.First(Function(o) o.IdOrganisme = id).Copy())
            Next
            RegisteredUsers.Add(user)
        End Sub

        ' Profil;id;application;nom;description
        Private Shared Sub ReadProfil(f As String())
            Profils.Add(New Profil(Applications.First(Function(a) a.IdApplication = CInt(f(2))), CInt(f(1))) With {.NomProfil = f(3), .Description = f(4)})
        End Sub

        Private Shared Sub ReadTypeDroit(f As String())
            TypesDroit.Add(New TypeDroit(f(1), f(2)))
        End Sub

        ' AffectationDroit;profil;droit;acces visu exec ajout modif suppr (6 chiffres 0/1)
        Private Shared Sub ReadAffectationDroit(f As String())
            AffectationsDroit.Add(New AffectationDroit(Profils.First(Function(p) p.IdProfil = CInt(f(1))), TypesDroit.First(Function(d) d.IdTypeDroit = f(2))) With {
                .Acces = f(3)(0) = "1"c, .Visualisation = f(3)(1) = "1"c, .Execution = f(3)(2) = "1"c,
                .Ajout = f(3)(3) = "1"c, .Modification = f(3)(4) = "1"c, .Suppression = f(3)(5) = "1"c})
        End Sub

        ' AffectationUsers;utilisateur;profil
        Private Shared Sub ReadAffectationUsers(f As String())
            AffectationsUsers.Add(New AffectationUsers(RegisteredUsers.First(Function(u) u.IdUser = CInt(f(1))), Profils.First(Function(p) p.IdProfil = CInt(f(2)))))
        End Sub

    End Class

End Namespace
