' Builds a grid icon set that maps each LordarenIcons key to an image from the project resources,
' all registered in the constructor. Most entries go through AddImage. Porcins and FlagRouge use
' AddIcon, so those two resources are registered through the base class's icon path.
Imports Lordaren.Core.UI
Imports GallaTor.Winforms.KryptonToolkit.Controls

Namespace Controls

    Public Class LordarenDatagridViewIconSet
        Inherits DataGridViewIconSet

        Public Sub New()
            MyBase.New()
            AddImage(LordarenIcons.Bovins, Lordaren_Winforms_Krypton_Controls.Bovin)
            AddImage(LordarenIcons.Ovins, Lordaren_Winforms_Krypton_Controls.Mouton)
            AddImage(LordarenIcons.Caprins, Lordaren_Winforms_Krypton_Controls.Caprin)
            AddIcon(LordarenIcons.Porcins, Lordaren_Winforms_Krypton_Controls.Cochon)
            AddImage(LordarenIcons.Volailles, Lordaren_Winforms_Krypton_Controls.Volaille)
            AddIcon(LordarenIcons.FlagRouge, Lordaren_Winforms_Krypton_Controls.flag_red)
            AddImage(LordarenIcons.Enveloppe, Lordaren_Winforms_Krypton_Controls.Enveloppe)
            AddImage(LordarenIcons.Etoile, Lordaren_Winforms_Krypton_Controls.Etoile)
            AddImage(LordarenIcons.Telephone, Lordaren_Winforms_Krypton_Controls.Telephone)
            AddImage(LordarenIcons.LogoCA, Lordaren_Winforms_Krypton_Controls.LogoCA)
            ' Each key gets one resource; adding another key means one more AddImage or AddIcon
            ' call here, matching the resource's type.
            AddImage(LordarenIcons.Ignorer, Lordaren_Winforms_Krypton_Controls.Ignore_Red)
        End Sub

    End Class


End Namespace
