' Stand-in for the Lordaren.Progs.Objets.Security library and the application entity of
' Lordaren.Authentication.Entities (the outside system's users, profiles and rights, not to be had
' here), loaded from and saved to the in-memory store.
Imports System.ComponentModel
Imports GallaTor.Data
Imports GallaTor.Objets.Core
Imports Lordaren.InterServices.Objets

Namespace Lordaren.Authentication.Entities

    ''' <summary>An application whose profiles and rights are managed.</summary>
    Public Class Application

        Public Sub New(idApplication As Integer, nom As String)
            Me.IdApplication = idApplication
            Me.Nom = nom
        End Sub

        Public ReadOnly Property IdApplication As Integer
        Public ReadOnly Property Nom As String

    End Class

End Namespace

Namespace Lordaren.Progs.Objets.Security

    ''' <summary>A stored object; its copies share its ObjectId. An edit keeps a copy of its fields until it ends or is cancelled.</summary>
    Public MustInherit Class SecurityObject
        Implements IEditableObject

        Private _BeforeEdit As SecurityObject

        Public ReadOnly Property ObjectId As Guid = Guid.NewGuid()

        Public Sub BeginEdit() Implements IEditableObject.BeginEdit
            If _BeforeEdit Is Nothing Then _BeforeEdit = Copy()
        End Sub

        ''' <summary>Puts back the fields the object had when the edit began.</summary>
        Public Sub CancelEdit() Implements IEditableObject.CancelEdit
            If _BeforeEdit Is Nothing Then Exit Sub
            For Each field In Me.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                field.SetValue(Me, field.GetValue(_BeforeEdit))
            Next
            _BeforeEdit = Nothing
        End Sub

        Public Sub EndEdit() Implements IEditableObject.EndEdit
            _BeforeEdit = Nothing
        End Sub

        Friend Overridable Function Copy() As SecurityObject
            Return DirectCast(MemberwiseClone(), SecurityObject)
        End Function

        ''' <summary>The store's record of the object that has this ObjectId.</summary>
        Friend Shared Function Find(Of T As SecurityObject)(table As List(Of T), id As Guid) As T
            Return table.First(Function(o) o.ObjectId = id)
        End Function

        ''' <summary>Puts a copy of the object in the table, in place of its record if it has one.</summary>
        Friend Shared Sub SaveTo(Of T As SecurityObject)(table As List(Of T), item As T)
            Dim i = table.FindIndex(Function(o) o.ObjectId = item.ObjectId)
            If i = -1 Then table.Add(DirectCast(item.Copy(), T)) Else table(i) = DirectCast(item.Copy(), T)
        End Sub

    End Class

    ''' <summary>A list loaded from the store, telling when it queries and when it reads.</summary>
    Public Class SecurityObjectCollection(Of T As SecurityObject)
        Inherits BindingList(Of T)
        Implements IDataLoadNotifier

        Public Event BeginExecQuery As EventHandler(Of BeginExecQueryEventArgs) Implements IDataLoadNotifier.BeginExecQuery
        Public Event BeginLoadData As EventHandler(Of BeginLoadDataEventArgs) Implements IDataLoadNotifier.BeginLoadData

        Public Function FindObjectIndexByGuid(id As Guid) As Integer
            For i As Integer = 0 To Count - 1
                If Me(i).ObjectId = id Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Runs the query on the store, then fills the list with copies of the records found.</summary>
        Protected Sub Fill(query As IEnumerable(Of T))
            RaiseEvent BeginExecQuery(Me, New BeginExecQueryEventArgs())
            Dim found = query.ToList()
            RaiseEvent BeginLoadData(Me, New BeginLoadDataEventArgs())
            Clear()
            For Each record In found
                Add(DirectCast(record.Copy(), T))
            Next
        End Sub

    End Class

    ''' <summary>A user account; IdUser is 0 until it is first saved.</summary>
    Public Class RegisteredUser
        Inherits SecurityObject

        Private _AllowedOrganismes As New OrganismeCollection()

        Public Sub New()
        End Sub

        Public Sub New(idUser As Integer)
            Me.IdUser = idUser
        End Sub

        Public Property IdUser As Integer
            Get
                Return _IdUser
            End Get
            Private Set(value As Integer)
                _IdUser = value
            End Set
        End Property
        Private _IdUser As Integer

        Public Property Nom As String
        Public Property Prenom As String
        Public Property NomCourt As String
        Public Property Courriel As String
        Public Property Domaine As String
        Public Property IdentifiantOctagri As String
        Public Property WindowsIdentity As String
        Public Property Active As Boolean
        Public Property Organisme As Organisme

        Public ReadOnly Property AllowedOrganismes As OrganismeCollection
            Get
                Return _AllowedOrganismes
            End Get
        End Property

        ''' <summary>The codes of the allowed organisations, separated by ';'.</summary>
        Public ReadOnly Property AllowedOrganismesText As String
            Get
                Return String.Join(";", _AllowedOrganismes.Select(Function(o) o.IdOrganisme))
            End Get
        End Property

        Public ReadOnly Property LibelleOrganismeNomCourt As String
            Get
                Return Organisme?.LibelleCourt
            End Get
        End Property

        Public ReadOnly Property NombreProfils As Integer
            Get
                Return InMemoryDatabase.Store.AffectationsUsers.Where(Function(a) a.User.ObjectId = ObjectId).Count()
            End Get
        End Property

        ''' <summary>Stores the user; a new one gets the next free IdUser.</summary>
        Public Sub Save()
            Dim users = InMemoryDatabase.Store.RegisteredUsers
            If IdUser = 0 Then IdUser = users.Select(Function(u) u.IdUser).DefaultIfEmpty().Max() + 1
            SaveTo(users, Me)
        End Sub

        Friend Overrides Function Copy() As SecurityObject
            Dim c = DirectCast(MyBase.Copy(), RegisteredUser)
            c._AllowedOrganismes = New OrganismeCollection()
            For Each org In _AllowedOrganismes
                c._AllowedOrganismes.Add(org.Copy())
            Next
            Return c
        End Function

    End Class

    Public Class RegisteredUserCollection
        Inherits SecurityObjectCollection(Of RegisteredUser)

        Public Sub LoadUsers()
            Fill(InMemoryDatabase.Store.RegisteredUsers)
        End Sub

        ''' <summary>The users the profile does not have yet.</summary>
        Public Sub LoadRattachables(profil As Profil)
            Fill(InMemoryDatabase.Store.RegisteredUsers.Where(Function(u) Not InMemoryDatabase.Store.AffectationsUsers.Any(Function(a) a.User.ObjectId = u.ObjectId AndAlso a.Profil.ObjectId = profil.ObjectId)))
        End Sub

    End Class

    Public Class RegisteredUserUpdatedEventArgs
        Inherits EventArgs

        Public Sub New(currentUser As RegisteredUser, action As ActionRealiseSurObjet)
            Me.CurrentUser = currentUser
            Me.Action = action
        End Sub

        Public ReadOnly Property CurrentUser As RegisteredUser
        Public ReadOnly Property Action As ActionRealiseSurObjet

    End Class

    ''' <summary>A rights profile of one application; IdProfil is 0 until it is first saved.</summary>
    Public Class Profil
        Inherits SecurityObject

        Public Sub New(application As Lordaren.Authentication.Entities.Application)
            ApplicationModel = application
        End Sub

        Public Sub New(application As Lordaren.Authentication.Entities.Application, idProfil As Integer)
            Me.New(application)
            Me.IdProfil = idProfil
        End Sub

        Public ReadOnly Property ApplicationModel As Lordaren.Authentication.Entities.Application

        Public Property IdProfil As Integer
            Get
                Return _IdProfil
            End Get
            Private Set(value As Integer)
                _IdProfil = value
            End Set
        End Property
        Private _IdProfil As Integer

        Public Property NomProfil As String
        Public Property Description As String

        Public ReadOnly Property NomApplication As String
            Get
                Return ApplicationModel?.Nom
            End Get
        End Property

        Public ReadOnly Property NombreDroits As Integer
            Get
                Return InMemoryDatabase.Store.AffectationsDroit.Where(Function(a) a.Profil.ObjectId = ObjectId).Count()
            End Get
        End Property

        Public ReadOnly Property NombreUtilisateurs As Integer
            Get
                Return InMemoryDatabase.Store.AffectationsUsers.Where(Function(a) a.Profil.ObjectId = ObjectId).Count()
            End Get
        End Property

        ''' <summary>Stores the profile; a new one gets the next free IdProfil.</summary>
        Public Sub Save()
            Dim profils = InMemoryDatabase.Store.Profils
            If IdProfil = 0 Then IdProfil = profils.Select(Function(p) p.IdProfil).DefaultIfEmpty().Max() + 1
            SaveTo(profils, Me)
        End Sub

    End Class

    Public Class ProfilCollection
        Inherits SecurityObjectCollection(Of Profil)

        Public Sub LoadProfils(application As Lordaren.Authentication.Entities.Application)
            Fill(InMemoryDatabase.Store.Profils.Where(Function(p) application IsNot Nothing AndAlso p.ApplicationModel.IdApplication = application.IdApplication))
        End Sub

        ''' <summary>The application's profiles the user does not have yet.</summary>
        Public Sub LoadRattachables(application As Lordaren.Authentication.Entities.Application, user As RegisteredUser)
            LoadProfils(application)
            For Each a In InMemoryDatabase.Store.AffectationsUsers.Where(Function(x) x.User.ObjectId = user.ObjectId)
                Dim i = FindObjectIndexByGuid(a.Profil.ObjectId)
                If i <> -1 Then RemoveAt(i)
            Next
        End Sub

    End Class

    Public Class ProfilUpdatedEventArgs
        Inherits EventArgs

        Public Sub New(currentProfil As Profil, action As ActionRealiseSurObjet)
            Me.CurrentProfil = currentProfil
            Me.Action = action
        End Sub

        Public ReadOnly Property CurrentProfil As Profil
        Public ReadOnly Property Action As ActionRealiseSurObjet

    End Class

    ''' <summary>A user given a profile.</summary>
    Public Class AffectationUsers

        Public Sub New(user As RegisteredUser, profil As Profil)
            Me.User = user
            Me.Profil = profil
        End Sub

        Public ReadOnly Property User As RegisteredUser
        Public ReadOnly Property Profil As Profil

        Public ReadOnly Property NomApplicationProfil As String
            Get
                Return Profil.NomApplication
            End Get
        End Property

        Public ReadOnly Property NomProfil As String
            Get
                Return Profil.NomProfil
            End Get
        End Property

        Public ReadOnly Property DescriptionProfil As String
            Get
                Return Profil.Description
            End Get
        End Property

        Public ReadOnly Property UtilisateurActive As Boolean
            Get
                Return User.Active
            End Get
        End Property

        Public ReadOnly Property UtilisateurNom As String
            Get
                Return User.Nom
            End Get
        End Property

        Public ReadOnly Property UtilisateurPrenom As String
            Get
                Return User.Prenom
            End Get
        End Property

        Public ReadOnly Property UtilisateurWindowsIdentity As String
            Get
                Return User.WindowsIdentity
            End Get
        End Property

        ''' <summary>The user's stored profiles.</summary>
        Public Shared Function GetAffectations(user As RegisteredUser) As BindingList(Of AffectationUsers)
            Dim profils = InMemoryDatabase.Store.Profils
            Return New BindingList(Of AffectationUsers)(InMemoryDatabase.Store.AffectationsUsers.Where(Function(a) a.User.ObjectId = user.ObjectId) _
                .Select(Function(a) New AffectationUsers(user, DirectCast(SecurityObject.Find(profils, a.Profil.ObjectId).Copy(), Profil))).ToList())
        End Function

        ''' <summary>The profile's stored users.</summary>
        Public Shared Function GetAffectations(profil As Profil) As BindingList(Of AffectationUsers)
            Dim users = InMemoryDatabase.Store.RegisteredUsers
            Return New BindingList(Of AffectationUsers)(InMemoryDatabase.Store.AffectationsUsers.Where(Function(a) a.Profil.ObjectId = profil.ObjectId) _
                .Select(Function(a) New AffectationUsers(DirectCast(SecurityObject.Find(users, a.User.ObjectId).Copy(), RegisteredUser), profil)).ToList())
        End Function

        ''' <summary>Stores the given profiles as all the user's profiles.</summary>
        Public Shared Sub Save(user As RegisteredUser, affectations As IEnumerable(Of AffectationUsers))
            InMemoryDatabase.Store.AffectationsUsers.RemoveAll(Function(a) a.User.ObjectId = user.ObjectId)
            InMemoryDatabase.Store.AffectationsUsers.AddRange(affectations.ToList())
        End Sub

        ''' <summary>Stores the given users as all the profile's users.</summary>
        Public Shared Sub Save(profil As Profil, affectations As IEnumerable(Of AffectationUsers))
            InMemoryDatabase.Store.AffectationsUsers.RemoveAll(Function(a) a.Profil.ObjectId = profil.ObjectId)
            InMemoryDatabase.Store.AffectationsUsers.AddRange(affectations.ToList())
        End Sub

    End Class

    ''' <summary>A right that a profile can be given.</summary>
    Public Class TypeDroit
        Inherits SecurityObject

        Public Sub New(idTypeDroit As String, libelle As String)
            Me.IdTypeDroit = idTypeDroit
            Me.Libelle = libelle
        End Sub

        Public ReadOnly Property IdTypeDroit As String
        Public ReadOnly Property Libelle As String

    End Class

    Public Class TypeDroitCollection
        Inherits SecurityObjectCollection(Of TypeDroit)

        ''' <summary>The rights the profile does not have yet.</summary>
        Public Sub LoadRattachables(profil As Profil)
            Fill(InMemoryDatabase.Store.TypesDroit.Where(Function(d) Not InMemoryDatabase.Store.AffectationsDroit.Any(Function(a) a.TypeDroit.ObjectId = d.ObjectId AndAlso a.Profil.ObjectId = profil.ObjectId)))
        End Sub

    End Class

    ''' <summary>A right given to a profile, with what it allows.</summary>
    Public Class AffectationDroit

        Public Sub New(profil As Profil, typeDroit As TypeDroit)
            Me.Profil = profil
            Me.TypeDroit = typeDroit
        End Sub

        Public ReadOnly Property Profil As Profil
        Public ReadOnly Property TypeDroit As TypeDroit

        Public ReadOnly Property CodeTypeDroit As String
            Get
                Return TypeDroit.IdTypeDroit
            End Get
        End Property

        Public ReadOnly Property LibelleTypeDroit As String
            Get
                Return TypeDroit.Libelle
            End Get
        End Property

        Public Property Acces As Boolean
        Public Property Visualisation As Boolean
        Public Property Execution As Boolean
        Public Property Ajout As Boolean
        Public Property Modification As Boolean
        Public Property Suppression As Boolean

        Private Function CopyFor(p As Profil) As AffectationDroit
            Return New AffectationDroit(p, TypeDroit) With {.Acces = Acces, .Visualisation = Visualisation, .Execution = Execution,
                .Ajout = Ajout, .Modification = Modification, .Suppression = Suppression}
        End Function

        ''' <summary>The profile's stored rights.</summary>
        Public Shared Function GetAffectations(profil As Profil) As BindingList(Of AffectationDroit)
            Return New BindingList(Of AffectationDroit)(InMemoryDatabase.Store.AffectationsDroit.Where(Function(a) a.Profil.ObjectId = profil.ObjectId).Select(Function(a) a.CopyFor(profil)).ToList())
        End Function

        ''' <summary>Stores the given rights, with their flags, as all the profile's rights.</summary>
        Public Shared Sub Save(profil As Profil, affectations As IEnumerable(Of AffectationDroit))
            InMemoryDatabase.Store.AffectationsDroit.RemoveAll(Function(a) a.Profil.ObjectId = profil.ObjectId)
            InMemoryDatabase.Store.AffectationsDroit.AddRange(affectations.Select(Function(a) a.CopyFor(profil)).ToList())
        End Sub

    End Class

End Namespace
