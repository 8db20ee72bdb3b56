' Stand-in for the GallaTor.Objets.References library (GallaTor framework, not to be had here):
' the French departements under their official numbers, and the regions as 1000 plus their code.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Namespace GallaTor.Objets.References

    Public Enum Departement
        NonDefini = 0
        <Description("- Tout départ. -")> AllFrance = 999
        <Description("- Toutes régions -")> AllRegions = 1000
        <Description("Ain")> Ain = 1
        <Description("Aisne")> Aisne = 2
        <Description("Allier")> Allier = 3
        <Description("Alpes-de-Haute-Provence")> AlpesDeHauteProvence = 4
        <Description("Hautes-Alpes")> HautesAlpes = 5
        <Description("Alpes-Maritimes")> AlpesMaritimes = 6
        <Description("Ardèche")> Ardeche = 7
        <Description("Ardennes")> Ardennes = 8
        <Description("Ariège")> Ariege = 9
        <Description("Aube")> Aube = 10
        <Description("Aude")> Aude = 11
        <Description("Aveyron")> Aveyron = 12
        <Description("Bouches-du-Rhône")> BouchesDuRhone = 13
        <Description("Calvados")> Calvados = 14
        <Description("Cantal")> Cantal = 15
        <Description("Charente")> Charente = 16
        <Description("Charente-Maritime")> CharenteMaritime = 17
        <Description("Cher")> Cher = 18
        <Description("Corrèze")> Correze = 19
        <Description("Côte-d'Or")> CoteDOr = 21
        <Description("Côtes-d'Armor")> CotesDArmor = 22
        <Description("Creuse")> Creuse = 23
        <Description("Dordogne")> Dordogne = 24
        <Description("Doubs")> Doubs = 25
        <Description("Drôme")> Drome = 26
        <Description("Eure")> Eure = 27
        <Description("Eure-et-Loir")> EureEtLoir = 28
        <Description("Finistère")> Finistere = 29
        <Description("Gard")> Gard = 30
        <Description("Haute-Garonne")> HauteGaronne = 31
        <Description("Gers")> Gers = 32
        <Description("Gironde")> Gironde = 33
        <Description("Hérault")> Herault = 34
        <Description("Ille-et-Vilaine")> IlleEtVilaine = 35
        <Description("Indre")> Indre = 36
        <Description("Indre-et-Loire")> IndreEtLoire = 37
        <Description("Isère")> Isere = 38
        <Description("Jura")> Jura = 39
        <Description("Landes")> Landes = 40
        <Description("Loir-et-Cher")> LoirEtCher = 41
        <Description("Loire")> Loire = 42
        <Description("Haute-Loire")> HauteLoire = 43
        <Description("Loire-Atlantique")> LoireAtlantique = 44
        <Description("Loiret")> Loiret = 45
        <Description("Lot")> Lot = 46
        <Description("Lot-et-Garonne")> LotEtGaronne = 47
        <Description("Lozère")> Lozere = 48
        <Description("Maine-et-Loire")> MaineEtLoire = 49
        <Description("Manche")> Manche = 50
        <Description("Marne")> Marne = 51
        <Description("Haute-Marne")> HauteMarne = 52
        <Description("Mayenne")> Mayenne = 53
        <Description("Meurthe-et-Moselle")> MeurtheEtMoselle = 54
        <Description("Meuse")> Meuse = 55
        <Description("Morbihan")> Morbihan = 56
        <Description("Moselle")> Moselle = 57
        <Description("Nièvre")> Nievre = 58
        <Description("Nord")> Nord = 59
        <Description("Oise")> Oise = 60
        <Description("Orne")> Orne = 61
        <Description("Pas-de-Calais")> PasDeCalais = 62
        <Description("Puy-de-Dôme")> PuyDeDome = 63
        <Description("Pyrénées-Atlantiques")> PyreneesAtlantiques = 64
        <Description("Hautes-Pyrénées")> HautesPyrenees = 65
        <Description("Pyrénées-Orientales")> PyreneesOrientales = 66
        <Description("Bas-Rhin")> BasRhin = 67
        <Description("Haut-Rhin")> HautRhin = 68
        <Description("Rhône")> Rhone = 69
        <Description("Haute-Saône")> HauteSaone = 70
        <Description("Saône-et-Loire")> SaoneEtLoire = 71
        <Description("Sarthe")> Sarthe = 72
        <Description("Savoie")> Savoie = 73
        <Description("Haute-Savoie")> HauteSavoie = 74
        <Description("Paris")> Paris = 75
        <Description("Seine-Maritime")> SeineMaritime = 76
        <Description("Seine-et-Marne")> SeineEtMarne = 77
        <Description("Yvelines")> Yvelines = 78
        <Description("Deux-Sèvres")> DeuxSevres = 79
        <Description("Somme")> Somme = 80
        <Description("Tarn")> Tarn = 81
        <Description("Tarn-et-Garonne")> TarnEtGaronne = 82
        <Description("Var")> Var = 83
        <Description("Vaucluse")> Vaucluse = 84
        <Description("Vendée")> Vendee = 85
        <Description("Vienne")> Vienne = 86
        <Description("Haute-Vienne")> HauteVienne = 87
        <Description("Vosges")> Vosges = 88
        <Description("Yonne")> Yonne = 89
        <Description("Territoire de Belfort")> TerritoireDeBelfort = 90
        <Description("Essonne")> Essonne = 91
        <Description("Hauts-de-Seine")> HautsDeSeine = 92
        <Description("Seine-Saint-Denis")> SeineSaintDenis = 93
        <Description("Val-de-Marne")> ValDeMarne = 94
        <Description("Val-d'Oise")> ValDOise = 95
        <Description("Guadeloupe")> Guadeloupe = 971
        <Description("Martinique")> Martinique = 972
        <Description("Guyane")> Guyane = 973
        <Description("La Réunion")> Reunion = 974
        <Description("Mayotte")> Mayotte = 976
        <Description("Guadeloupe")> RegionGuadeloupe = 1001
        <Description("Martinique")> RegionMartinique = 1002
        <Description("Guyane")> RegionGuyane = 1003
        <Description("La Réunion")> RegionReunion = 1004
        <Description("Mayotte")> RegionMayotte = 1006
        <Description("Île-de-France")> IleDeFrance = 1011
        <Description("Centre-Val de Loire")> CentreValDeLoire = 1024
        <Description("Bourgogne-Franche-Comté")> BourgogneFrancheComte = 1027
        <Description("Normandie")> Normandie = 1028
        <Description("Hauts-de-France")> HautsDeFrance = 1032
        <Description("Alsace")> Alsace = 1042
        <Description("Grand Est")> GrandEst = 1044
        <Description("Pays de la Loire")> PaysDeLaLoire = 1052
        <Description("Bretagne")> Bretagne = 1053
        <Description("Nouvelle-Aquitaine")> NouvelleAquitaine = 1075
        <Description("Occitanie")> Occitanie = 1076
        <Description("Auvergne-Rhône-Alpes")> AuvergneRhoneAlpes = 1084
        <Description("Provence-Alpes-Côte d'Azur")> ProvenceAlpesCoteDAzur = 1093
        <Description("Corse")> Corse = 1094
    End Enum

    Public Module DepartementExtensions

        ''' <summary>The label of a departement, after its number; the label alone for a region.</summary>
        <Extension>
        Public Function ToDepartementString(d As Departement) As String
            Dim field = GetType(Departement).GetField(d.ToString())
            If field Is Nothing Then Return String.Empty
            Dim label = CType(Attribute.GetCustomAttribute(field, GetType(DescriptionAttribute)), DescriptionAttribute)
            If label Is Nothing Then Return String.Empty
            If d < Departement.AllFrance Then Return CInt(d).ToString("00") & " - " & label.Description
            Return label.Description
        End Function

    End Module

End Namespace
