' Stand-in for the Lordaren.Core.UI library (the outside system's UI keys, not to be had here), and
' the Lordaren namespaces the library imports without using a type of them.
Namespace Lordaren.Core.UI

    Public Enum LordarenIcons
        Bovins
        Ovins
        Caprins
        Porcins
        Volailles
        FlagRouge
        Enveloppe
        Etoile
        Telephone
        LogoCA
        Ignorer
    End Enum

End Namespace

Namespace Lordaren.Core.Entities
    Public Module CoreEntitiesPlaceholder
    End Module
End Namespace

Namespace Lordaren.Legacy.Core.Logic
    Public Module LegacyCoreLogicPlaceholder
    End Module
End Namespace
