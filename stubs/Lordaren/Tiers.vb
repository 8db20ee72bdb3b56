' Stand-in for the Lordaren.InterServices.Objets library (the outside system's tiers objects, not
' to be had here): tiers numbers, tiers records and their loaders over the in-memory store.
Imports System.Globalization
Imports GallaTor.Objets.References
Imports InMemoryDatabase

Namespace Lordaren.InterServices.Objets

    Public Enum TypeTiersEnum
        None = 0
        Cheptel
        EntrepriseAgricole
        Fournises
        Client
        Detenteur
    End Enum

    Public Enum TiersFilterMode
        None = 0
        Cheptel
        EntrepriseAgricole
        Individus
        All
    End Enum

    ''' <summary>
    ''' A tiers number: a header given by its type and the number typed. Cheptel: FR + 8 digits;
    ''' EntrepriseAgricole: E + a number above zero on 9 digits.
    ''' </summary>
    Public Class IdentifiantTiers

        Private ReadOnly _TypeTiers As TypeTiersEnum
        Private _Numero As String
        Private ReadOnly _Periode As String

        Public Sub New(typeTiers As TypeTiersEnum)
            Me.New(String.Empty, typeTiers)
        End Sub

        ''' <param name="periode">Tells apart the records of one holder over time; empty otherwise.</param>
        Public Sub New(numero As String, typeTiers As TypeTiersEnum, Optional periode As String = "")
            _Numero = If(numero, String.Empty)
            _TypeTiers = typeTiers
            _Periode = periode
        End Sub

        Public ReadOnly Property TypeTiers As TypeTiersEnum
            Get
                Return _TypeTiers
            End Get
        End Property

        Public ReadOnly Property NumeroSansEntete As String
            Get
                Return _Numero
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                Dim valeur As Long
                Select Case _TypeTiers
                    Case TypeTiersEnum.None : Return False
                    Case TypeTiersEnum.Cheptel, TypeTiersEnum.Detenteur
                        Return _Numero.Length = GiveLongueurNumeroDefaut(TypeTiersEnum.Cheptel) AndAlso _Numero.All(AddressOf Char.IsDigit)
                    Case TypeTiersEnum.EntrepriseAgricole
                        Return _Numero.Length <= GiveLongueurNumeroDefaut(_TypeTiers) AndAlso
                            Long.TryParse(_Numero, NumberStyles.None, CultureInfo.InvariantCulture, valeur) AndAlso valeur > 0
                End Select
                Return _Numero.Length > 0
            End Get
        End Property

        ''' <summary>The same for every record of one holder.</summary>
        Public ReadOnly Property GlobalId As String
            Get
                Return ToString()
            End Get
        End Property

        Public ReadOnly Property UniqueId As String
            Get
                Return If(String.IsNullOrEmpty(_Periode), GlobalId, GlobalId & "/" & _Periode)
            End Get
        End Property

        Public Sub Clear()
            _Numero = String.Empty
        End Sub

        Public Overrides Function ToString() As String
            If _Numero.Length = 0 Then Return String.Empty
            Return GiveEnteteDefaut(_TypeTiers) & _Numero
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim other = TryCast(obj, IdentifiantTiers)
            Return other IsNot Nothing AndAlso other._TypeTiers = _TypeTiers AndAlso other._Numero = _Numero
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return _Numero.GetHashCode() Xor _TypeTiers.GetHashCode()
        End Function

        Public Shared Function GiveEnteteDefaut(typeTiers As TypeTiersEnum) As String
            Select Case typeTiers
                Case TypeTiersEnum.Cheptel, TypeTiersEnum.Detenteur : Return "FR"
                Case TypeTiersEnum.EntrepriseAgricole : Return "E"
                Case TypeTiersEnum.Fournises : Return "F"
            End Select
            Return "N°"
        End Function

        Public Shared Function GiveLongueurNumeroDefaut(typeTiers As TypeTiersEnum) As Integer
            Select Case typeTiers
                Case TypeTiersEnum.Cheptel, TypeTiersEnum.Detenteur : Return 8
                Case TypeTiersEnum.EntrepriseAgricole : Return 9
            End Select
            Return 12
        End Function

    End Class

    Public Interface ICheptelInfo
        ReadOnly Property EstActifBovins As Boolean
        ReadOnly Property EstActifOvins As Boolean
        ReadOnly Property EstActifCaprins As Boolean
        ReadOnly Property EstActifPorcins As Boolean
        ReadOnly Property EstActifEquins As Boolean
        ReadOnly Property EstActifVolailleLapin As Boolean
        ReadOnly Property EstActifApiculture As Boolean
        ReadOnly Property EstActifPisciculture As Boolean
    End Interface

    ''' <summary>The livestock activities of a tiers.</summary>
    Public Class CheptelInfo
        Implements ICheptelInfo
        Public Property EstActifBovins As Boolean Implements ICheptelInfo.EstActifBovins
        Public Property EstActifOvins As Boolean Implements ICheptelInfo.EstActifOvins
        Public Property EstActifCaprins As Boolean Implements ICheptelInfo.EstActifCaprins
        Public Property EstActifPorcins As Boolean Implements ICheptelInfo.EstActifPorcins
        Public Property EstActifEquins As Boolean Implements ICheptelInfo.EstActifEquins
        Public Property EstActifVolailleLapin As Boolean Implements ICheptelInfo.EstActifVolailleLapin
        Public Property EstActifApiculture As Boolean Implements ICheptelInfo.EstActifApiculture
        Public Property EstActifPisciculture As Boolean Implements ICheptelInfo.EstActifPisciculture
    End Class

    ''' <summary>One tiers record. A holder has one record per period of activity.</summary>
    Public Class Tiers
        Implements GallaTor.UI.Core.ITiersInformation

        Public Sub New(numeroTiers As IdentifiantTiers, denomination As String)
            Me.NumeroTiers = numeroTiers
            Me.Denomination = denomination
        End Sub

        Public ReadOnly Property NumeroTiers As IdentifiantTiers
        Public Property Denomination As String
        Public Property Adresse As String
        Public Property CodePostal As String
        Public Property Commune As String
        Public Property Departement As Departement
        Public Property Telephone1 As String
        Public Property Telephone2 As String
        Public Property Fax As String
        Public Property CodeOctagri As String
        Public Property CategorieCheptelBovin As String
        Public Property InfoCheptel As ICheptelInfo
        Public Property DateDebutActivite As DateOnly
        Public Property DateFinActivite As DateOnly

        ''' <summary>Ticked in a mailing's list of recipients.</summary>
        Public Property Selected As Boolean Implements GallaTor.UI.Core.ITiersInformation.Selected

        Public ReadOnly Property IdentifiantTiers As String Implements GallaTor.UI.Core.ITiersInformation.IdentifiantTiers
            Get
                Return NumeroTiers.ToString()
            End Get
        End Property

        Public ReadOnly Property DenominationTiers As String Implements GallaTor.UI.Core.ITiersInformation.DenominationTiers
            Get
                Return Denomination
            End Get
        End Property

        Public ReadOnly Property CommuneTiers As String Implements GallaTor.UI.Core.ITiersInformation.CommuneTiers
            Get
                Return Commune
            End Get
        End Property

        Public ReadOnly Property TiersGlobalId As String
            Get
                Return NumeroTiers.GlobalId
            End Get
        End Property

        Public ReadOnly Property TiersUniqueId As String
            Get
                Return NumeroTiers.UniqueId
            End Get
        End Property

        Public ReadOnly Property LienHttpOctagri As String
            Get
                Return "https://octagri.invalid/tiers/" & CodeOctagri
            End Get
        End Property

        Public ReadOnly Property LibelleTypeTiers As String
            Get
                Return NumeroTiers.TypeTiers.ToString()
            End Get
        End Property

        Public ReadOnly Property AdresseCompleteAvecPaysFormatted As String
            Get
                Return String.Join(Environment.NewLine, Denomination, Adresse, CodePostal & " " & Commune, "FRANCE")
            End Get
        End Property

        Private ReadOnly Property Periode As String
            Get
                If DateFinActivite = Nothing Then Return "depuis le " & DateDebutActivite.ToString()
                Return "du " & DateDebutActivite.ToString() & " au " & DateFinActivite.ToString()
            End Get
        End Property

        Public ReadOnly Property LibelleTiersComplet As String
            Get
                Return LibelleNumeroDetenteurNom & " - " & Commune
            End Get
        End Property

        Public ReadOnly Property LibelleDenominationSeul As String
            Get
                Return Denomination
            End Get
        End Property

        Public ReadOnly Property LibelleDenominationDate As String
            Get
                Return Denomination & " " & Periode
            End Get
        End Property

        Public ReadOnly Property LibelleNumeroDetenteurSeul As String
            Get
                Return NumeroTiers.ToString()
            End Get
        End Property

        Public ReadOnly Property LibelleNumeroDetenteurDate As String
            Get
                Return NumeroTiers.ToString() & " " & Periode
            End Get
        End Property

        Public ReadOnly Property LibelleNumeroDetenteurNom As String
            Get
                Return NumeroTiers.ToString() & " - " & Denomination
            End Get
        End Property

        Public ReadOnly Property LibelleNumeroDetenteurNomDate As String
            Get
                Return LibelleNumeroDetenteurNom & " " & Periode
            End Get
        End Property

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim other = TryCast(obj, Tiers)
            Return other IsNot Nothing AndAlso other.TiersUniqueId = TiersUniqueId
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return TiersUniqueId.GetHashCode()
        End Function

        Public Shared Operator =(a As Tiers, b As Tiers) As Boolean
            Return Object.Equals(a, b)
        End Operator

        Public Shared Operator <>(a As Tiers, b As Tiers) As Boolean
            Return Not Object.Equals(a, b)
        End Operator

    End Class

    Public Class TiersCollection
        Inherits List(Of Tiers)

        Public Shared Function NewInstance() As TiersCollection
            Return New TiersCollection()
        End Function

        Public Shared Function NewInstance(items As IEnumerable(Of Tiers)) As TiersCollection
            Dim col As New TiersCollection()
            col.AddRange(items)
            Return col
        End Function

        ''' <summary>Every record of that number, all periods.</summary>
        Public Shared Function LoadNumTiers(numero As IdentifiantTiers) As TiersCollection
            Return NewInstance(Store.Tiers.Where(Function(t) t.TiersGlobalId = numero.GlobalId))
        End Function

    End Class

    Public Interface ITiersLoader
        Function LoadTiers(numero As IdentifiantTiers) As Tiers
    End Interface

    ''' <summary>Loads the latest record of a number from the store, or Nothing.</summary>
    Public Class TiersLoader
        Implements ITiersLoader

        Public Function LoadTiers(numero As IdentifiantTiers) As Tiers Implements ITiersLoader.LoadTiers
            Return TiersCollection.LoadNumTiers(numero).OrderByDescending(Function(t) t.DateDebutActivite).FirstOrDefault()
        End Function

    End Class

End Namespace
