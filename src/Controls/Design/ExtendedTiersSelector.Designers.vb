Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports Lordaren.InterServices.Objets

Namespace Controls.Design
#Disable Warning IDE0079 ' Supprimer les suppressions inutiles
#Disable Warning CA1010 ' Les collections doivent impl�menter une interface g�n�rique.

    Friend NotInheritable Class ExtendedTiersSelectorDesigner
        Inherits ControlDesigner

        Sub New()
            ' Nothing to do
        End Sub

        ''' <summary>
        ''' Obtient les verbes personnalis�s pour le composant.
        ''' </summary>

#Disable Warning CA1065 ' Ne pas lever d'exceptions pour les propri�t�s de l'espace de noms
        ''' <summary>
        ''' A new action list is built on each call, bound to the ExtendedTiersSelector being
        ''' designed.
        ''' </summary>
        Public Overrides ReadOnly Property ActionLists As System.ComponentModel.Design.DesignerActionListCollection
#Enable Warning CA1065 ' Ne pas lever d'exceptions pour les propri�t�s de l'espace de noms
            Get
                Dim actions As New DesignerActionListCollection()
                actions.Add(New ExtendedTiersSelectorActionList(Me.Control))
                Return actions
            End Get
        End Property

    End Class
#Enable Warning CA1010 ' Les collections doivent impl�menter une interface g�n�rique.
#Enable Warning IDE0079 ' Supprimer les suppressions inutiles

    ''' <summary>
    ''' Backs the smart tag of ExtendedTiersSelector. Getters read the control directly. Setters go
    ''' through the property descriptor so that the designer records the change for undo and
    ''' serialisation.
    ''' </summary>
    Friend NotInheritable Class ExtendedTiersSelectorActionList
        Inherits DesignerActionList

        Sub New(ByVal component As IComponent)
            MyBase.New(component)
        End Sub

        ''' <summary>
        ''' The string passed to GetProperties must match the control's property name exactly. A
        ''' wrong name returns Nothing and fails on SetValue.
        ''' </summary>
        Public Property BackStyleType As BackStyleType
            Get
                Return CType(Component, ExtendedTiersSelector).BackStyleType
            End Get

            Set(ByVal value As BackStyleType)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("BackStyleType").SetValue(Component, value)
            End Set
        End Property

        Public Property AutoLoadTiers As Boolean
            Get
                Return CType(Component, ExtendedTiersSelector).AutoLoadTiers
            End Get

            Set(ByVal value As Boolean)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("AutoLoadTiers").SetValue(Component, value)
            End Set
        End Property

        ''' <summary>
        ''' Exposes the control's TiersFilterMode so that the smart tag can edit it.
        ''' </summary>
        Public Property AllowedTiers As TiersFilterMode
            Get
                Return CType(Component, ExtendedTiersSelector).AllowedTiers
            End Get

            Set(ByVal value As TiersFilterMode)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("AllowedTiers").SetValue(Component, value)
            End Set
        End Property

        Public Property NumTiersEnabled As Boolean
            Get
                Return CType(Component, ExtendedTiersSelector).NumTiersEnabled
            End Get

            Set(ByVal value As Boolean)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("NumTiersEnabled").SetValue(Component, value)
            End Set
        End Property

        ''' <summary>
        ''' Sets the maximum length of the tiers number.
        ''' </summary>
        Public Property MaxLength As Integer
            Get
                Return CType(Component, ExtendedTiersSelector).MaxLength
            End Get

            Set(ByVal value As Integer)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("MaxLength").SetValue(Component, value)
            End Set
        End Property

        ''' <summary>
        ''' Cr�e une liste filtr�e d'�l�ments vers afficher dans la fen�tre Actions de �S�lection de g�n�rique Aller munis d'+la balise Intellisense.
        ''' </summary>
        Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
            ' Items are grouped by the category string, so "GestTiers" must match the name given
            ' to its header item. Within a group, items appear in the order they are added.
            Dim actions As New DesignerActionItemCollection()

            actions.Add(New DesignerActionHeaderItem("Apparence", "Apparence"))
            actions.Add(New DesignerActionPropertyItem(NameOf(ExtendedTiersSelector.BackStyleType), NameOf(ExtendedTiersSelector.BackStyleType), "Apparence", "D�finissez le style fond du contr�le"))
            actions.Add(New DesignerActionPropertyItem(NameOf(ExtendedTiersSelector.NumTiersEnabled), NameOf(ExtendedTiersSelector.NumTiersEnabled), "Apparence", "D�finissez si le num�ro du tiers est activ�"))

            ' The header's category key is "GestTiers", while its displayed text is "Gestion des
            ' tiers".
            actions.Add(New DesignerActionHeaderItem("Gestion des tiers", "GestTiers"))
            actions.Add(New DesignerActionPropertyItem(NameOf(ExtendedTiersSelector.AutoLoadTiers), NameOf(ExtendedTiersSelector.AutoLoadTiers), "GestTiers", "D�finissez si le mode de chargement des tiers est automatique"))
            actions.Add(New DesignerActionPropertyItem(NameOf(ExtendedTiersSelector.AllowedTiers), NameOf(ExtendedTiersSelector.AllowedTiers), "GestTiers", "D�finissez si le mode de chargement des tiers est automatique"))
            actions.Add(New DesignerActionPropertyItem(NameOf(ExtendedTiersSelector.MaxLength), NameOf(ExtendedTiersSelector.MaxLength), "GestTiers", "D�finissez la longueur maximum du num�ro de tiers"))

            Return actions
        End Function
    End Class
End Namespace
