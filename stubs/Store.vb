' Stand-in for the outside system's database: an in-memory store that the stand-in loaders query
' and save to. The example fills it from sample-data.txt; tests fill it in code.
Imports System.IO
Imports System.Reflection
Imports GallaTor.Objets.References
Imports Lordaren.Authentication.Entities
Imports Lordaren.InterServices.Objets

Namespace InMemoryDatabase

    Partial Public NotInheritable Class Store

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Comptabilites As New List(Of Comptabilite)
        Public Shared ReadOnly Property Organismes As New List(Of Organisme)
        Public Shared ReadOnly Property Users As New List(Of User)
        Public Shared ReadOnly Property Tiers As New List(Of Tiers)

        ''' <summary>Empties every table of the store.</summary>
        Public Shared Sub Clear()
            For Each table In GetType(Store).GetProperties(BindingFlags.Public Or BindingFlags.Static)
                CType(table.GetValue(Nothing), IList).Clear()
            Next
        End Sub

        ''' <summary>
        ''' Fills the store from a text file: one record a line, fields separated by ';', the kind
        ''' of record first; blank lines and lines starting with '#' are skipped. A record of kind K
        ''' is read by the method ReadK of this class.
        ''' </summary>
        Public Shared Sub Load(path As String)
            For Each line In File.ReadAllLines(path)
                If line.Trim().Length = 0 OrElse line.StartsWith("#") Then Continue For
                Dim f = line.Split(";"c)
                Dim reader = GetType(Store).GetMethod("Read" & f(0), BindingFlags.NonPublic Or BindingFlags.Static)
                If reader Is Nothing Then Throw New InvalidDataException("Unknown record: " & line)
                reader.Invoke(Nothing, {f})
            Next
        End Sub

        Private Shared Sub ReadComptabilite(f As String())
            Comptabilites.Add(New Comptabilite(f(1), f(2)))
        End Sub

        Private Shared Sub ReadOrganisme(f As String())
            Organismes.Add(New Organisme(f(1), f(2), f(3), f(4), f(5) = "1"))
        End Sub

        Private Shared Sub ReadUser(f As String())
            Users.Add(New User(f(1), CType([Enum].Parse(GetType(TypeTiersEnum), f(2)), TypeTiersEnum), f(3), f(4).Split(","c)))
        End Sub

        ' Tiers;type;numero;periode;denomination;adresse;cp;commune;departement;tel1;tel2;fax;
        ' octagri;categorie;debut (yyyy-MM-dd);fin (empty = active);activities (8 digits 0/1, or empty)
        Private Shared Sub ReadTiers(f As String())
            Dim type = CType([Enum].Parse(GetType(TypeTiersEnum), f(1)), TypeTiersEnum)
            Dim t As New Tiers(New IdentifiantTiers(f(2), type, f(3)), f(4)) With {
                .Adresse = f(5), .CodePostal = f(6), .Commune = f(7),
                .Departement = CType(CInt(f(8)), Departement),
                .Telephone1 = f(9), .Telephone2 = f(10), .Fax = f(11),
                .CodeOctagri = f(12), .CategorieCheptelBovin = f(13),
                .DateDebutActivite = ParseDate(f(14)), .DateFinActivite = ParseDate(f(15))}
            If f(16).Length = 8 Then
                t.InfoCheptel = New CheptelInfo With {
                    .EstActifBovins = f(16)(0) = "1"c, .EstActifOvins = f(16)(1) = "1"c,
                    .EstActifCaprins = f(16)(2) = "1"c, .EstActifPorcins = f(16)(3) = "1"c,
                    .EstActifEquins = f(16)(4) = "1"c, .EstActifVolailleLapin = f(16)(5) = "1"c,
                    .EstActifApiculture = f(16)(6) = "1"c, .EstActifPisciculture = f(16)(7) = "1"c}
            End If
            Tiers.Add(t)
        End Sub

        Private Shared Function ParseDate(text As String) As DateOnly
            If text.Length = 0 Then Return Nothing
            Return DateOnly.FromDateTime(Date.ParseExact(text, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture))
        End Function

    End Class

End Namespace
