' Provides the design-time smart-tag panel for a TiersSelector control. TiersSelectorDesigner
' wraps the designed control in a TiersSelectorActionList. That list shows five properties in two
' groups: appearance settings under "Apparence", and loading and filtering settings under the
' "GestTiers" key. Getters read the control directly, and setters go through TypeDescriptor so
' that each change is recorded by the designer.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports Lordaren.InterServices.Objets

Namespace Controls.Design
    ''' <summary>
    ''' Every getter casts Component to TiersSelector, so the list is bound to that control type.
    ''' </summary>
    Friend NotInheritable Class TiersSelectorActionList
        Inherits DesignerActionList

        Public Sub New(ByVal component As System.ComponentModel.IComponent)
            MyBase.New(component)
        End Sub

        Public Property BackStyleType() As BackStyleType
            Get
                Return CType(Component, TiersSelector).BackStyleType
            End Get
            Set(ByVal value As BackStyleType)
                ' Routing the write through the PropertyDescriptor raises the designer's
                ' component-change notifications. Without them the new value would show on screen
                ' but would not be saved to the form's designer code.
                TypeDescriptor.GetProperties(Component)("BackStyleType").SetValue(Component, value)
            End Set
        End Property

        Public Property AutoLoadTiers() As Boolean
            Get
                Return CType(Component, TiersSelector).AutoLoadTiers
            End Get
            Set(ByVal value As Boolean)
                TypeDescriptor.GetProperties(Component)("AutoLoadTiers").SetValue(Component, value)
            End Set
        End Property

        ''' <summary>
        ''' The property type is TiersFilterMode, so the panel offers its values as a choice. The
        ''' chosen value is passed unchanged to the control's AllowedTiers property.
        ''' </summary>
        Public Property AllowedTiers() As TiersFilterMode
            Get
                Return CType(Component, TiersSelector).AllowedTiers
            End Get
            Set(ByVal value As TiersFilterMode)
                TypeDescriptor.GetProperties(Component)("AllowedTiers").SetValue(Component, value)
            End Set
        End Property

        Public Property NumTiersEnabled() As Boolean
            Get
                Return CType(Component, TiersSelector).NumTiersEnabled
            End Get
            Set(ByVal value As Boolean)
                TypeDescriptor.GetProperties(Component)("NumTiersEnabled").SetValue(Component, value)
            End Set
        End Property

        Public Property MaxLength() As Integer
            Get
                Return CType(Component, TiersSelector).MaxLength
            End Get
            Set(ByVal value As Integer)
                ' The Integer goes straight to the control's MaxLength through its descriptor. Any
                ' range check happens in the control's own setter, not here.
                TypeDescriptor.GetProperties(Component)("MaxLength").SetValue(Component, value)
            End Set
        End Property

        ''' <summary>
        ''' Items are grouped by category key and shown in the order they are added. NumTiersEnabled
        ''' is declared after AutoLoadTiers and AllowedTiers but appears under "Apparence".
        ''' </summary>
        Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
            Dim items As New DesignerActionItemCollection
            items.Add(New DesignerActionHeaderItem("Apparence", "Apparence"))
            items.Add(New DesignerActionPropertyItem("BackStyleType", "BackStyleType", "Apparence", "Définissez le style fond du contrôle"))
            items.Add(New DesignerActionPropertyItem("NumTiersEnabled", "NumTiersEnabled", "Apparence", "Définissez si le numéro du tiers est activé"))

            ' The header displays "Gestion des tiers", while the three items below attach to it
            ' through the category key "GestTiers".
            items.Add(New DesignerActionHeaderItem("Gestion des tiers", "GestTiers"))
            items.Add(New DesignerActionPropertyItem("AutoLoadTiers", "AutoLoadTiers", "GestTiers", "Définissez si le mode de chargement des tiers est automatique"))
            items.Add(New DesignerActionPropertyItem("AllowedTiers", "AllowedTiers", "GestTiers", "Définissez si le mode de chargement des tiers est automatique"))
            items.Add(New DesignerActionPropertyItem("MaxLength", "MaxLength", "GestTiers", "Définissez la longueur maximum du numéro de tiers"))
            Return items
        End Function

    End Class

    Friend NotInheritable Class TiersSelectorDesigner
        Inherits ControlDesigner

        Public Overrides ReadOnly Property ActionLists() As DesignerActionListCollection
            Get
                Dim actionListCollection As New DesignerActionListCollection
                ' Control, the control being designed, becomes the action list's Component, and a
                ' new list is created on every read of ActionLists.
                actionListCollection.Add(New TiersSelectorActionList(Control))
                Return actionListCollection
            End Get
        End Property

    End Class

End Namespace
