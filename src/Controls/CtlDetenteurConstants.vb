' Holds the display and load options for the CtlDetenteur and CtlOrganisme controls. In each enum
' the first member, NonDefini, has value zero, so it is the default for an unset field.
Namespace Controls

    Public Enum CtlDetenteurDisplayMode
        NonDefini
        Complet
        NumeroSeul
        NumeroDate
        NumeroNom
        NumeroNomDate
        NomSeul
        NomDate
    End Enum

    Public Enum CtlOrganismeLoadMode
        NonDefini
        ToutOrganisme
        ToutOrganismeSaufExterne
        UtiliserContexteSecurite
        SelonComptabilite
    End Enum

    Public Enum CtlOrganismeDisplayMode
        NonDefini
        LibelleCourt
        LibelleLong
    End Enum

End Namespace
