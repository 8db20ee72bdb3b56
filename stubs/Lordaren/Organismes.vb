' Stand-in for the Lordaren.InterServices.Objets library (the outside system's organisations, not
' to be had here), loaded from the in-memory store.
Imports System.ComponentModel
Imports InMemoryDatabase

Namespace Lordaren.InterServices.Objets

    ''' <summary>An accounting, which groups organisations.</summary>
    Public Class Comptabilite

        Public Sub New(code As String, libelle As String)
            Me.Code = code
            Me.Libelle = libelle
        End Sub

        Public ReadOnly Property Code As String
        Public ReadOnly Property Libelle As String

    End Class

    Public Class Organisme
        Implements INotifyPropertyChanged

        Private _Selected As Boolean

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Sub New(idOrganisme As String, libelleCourt As String, libelleLong As String, codeComptabilite As String, estExterne As Boolean)
            Me.IdOrganisme = idOrganisme
            Me.LibelleCourt = libelleCourt
            Me.LibelleLong = libelleLong
            Me.CodeComptabilite = codeComptabilite
            Me.EstExterne = estExterne
        End Sub

        Public ReadOnly Property IdOrganisme As String
        Public ReadOnly Property LibelleCourt As String
        Public ReadOnly Property LibelleLong As String
        Public ReadOnly Property CodeComptabilite As String
        Public ReadOnly Property EstExterne As Boolean

        Public Property Selected As Boolean
            Get
                Return _Selected
            End Get
            Set(value As Boolean)
                If _Selected = value Then Exit Property
                _Selected = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(Selected)))
            End Set
        End Property

        Public Function Copy() As Organisme
            Return New Organisme(IdOrganisme, LibelleCourt, LibelleLong, CodeComptabilite, EstExterne) With {.Selected = Selected}
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim other = TryCast(obj, Organisme)
            Return other IsNot Nothing AndAlso other.IdOrganisme = IdOrganisme
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return IdOrganisme.GetHashCode()
        End Function

        Public Shared Operator =(a As Organisme, b As Organisme) As Boolean
            Return Object.Equals(a, b)
        End Operator

        Public Shared Operator <>(a As Organisme, b As Organisme) As Boolean
            Return Not Object.Equals(a, b)
        End Operator

    End Class

    Public Class OrganismeCollection
        Inherits BindingList(Of Organisme)

        Public ReadOnly Property SelectedItems As IEnumerable(Of Organisme)
            Get
                Return Me.Where(Function(o) o.Selected).ToList()
            End Get
        End Property

        Friend Shared Function FromStore(filtre As Func(Of Organisme, Boolean)) As OrganismeCollection
            Dim col As New OrganismeCollection()
            For Each org In Store.Organismes.Where(filtre)
                col.Add(org.Copy())
            Next
            Return col
        End Function

        Public Shared Function GetOrganismeCollection() As OrganismeCollection
            Return FromStore(Function(o) True)
        End Function

        Public Shared Function GetOrganismeCollection(avecExternes As Boolean) As OrganismeCollection
            Return FromStore(Function(o) avecExternes OrElse Not o.EstExterne)
        End Function

        Public Shared Function GetOrganismeCollection(comptabilite As Comptabilite) As OrganismeCollection
            Return FromStore(Function(o) o.CodeComptabilite = comptabilite.Code)
        End Function

    End Class

End Namespace
