' Wraps a labelled combo box in a user control that lets the user pick a Departement value and
' raises DepartementChanged only when the selection really changes. Callers fill the list through
' one of the Initialize methods. Each one clears the combo, builds a
' DepartementComboItemCollection and hands it to cmbDepartement.Initialize. The appearance
' settings live in private fields, and MajControl pushes them onto the combo after every setter
' and every reload. The control's height is held to the combo's height. The nested designer
' classes expose four appearance settings in the smart-tag panel at design time.
Imports Lordaren.Winforms.KryptonToolkit.Controls.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports GallaTor.Objets.References
Imports Lordaren.InterServices.Objets
Imports GallaTor.UI.Core
Imports GallaTor.Extensions

Namespace Controls

    ''' <summary>
    ''' Repr�sente un s�lecteur de d�partement
    ''' </summary>
    <Designer(GetType(DepartementSelectorDesigner))>
    <DefaultEvent(NameOf(DepartementSelector.DepartementChanged))>
    Public NotInheritable Class DepartementSelector
        Inherits KryptonUserControl
#Region "Impl�mentations"
#Region "ComboItem"
        ''' <summary>
        ''' Combo entry whose identifier and model are both the Departement value, so
        ''' GiveSelectedModel(Of Departement) returns the same value that SelectedValue holds.
        ''' </summary>
        Private NotInheritable Class DepartementComboItem
            Inherits ComboItem(Of Departement, String)

            Sub New(ByVal id As Departement, ByVal description As String)
                MyBase.New(id, description, id)
            End Sub

        End Class

        Private NotInheritable Class DepartementComboItemCollection
            Inherits ComboItemCollection(Of Departement, String, DepartementComboItem)

            Sub New()
                MyBase.New(False)
            End Sub

            ''' <summary>
            ''' Shortcut so the Initialize methods can add an entry from a value and its label
            ''' without building the item themselves.
            ''' </summary>
            Public Overloads Sub Add(ByVal id As Departement, ByVal description As String)
                MyBase.Add(New DepartementComboItem(id, description))
            End Sub
        End Class
#End Region
#End Region

#Region "Champs"
        ''' <summary>
        ''' Each initial value must match the DefaultValue attribute on its property, or the
        ''' designer will treat the default as a change and serialize it.
        ''' </summary>
        Private _ListeEnabled As Boolean = True
        Private _Titre As String = "Dept."
        Private _ShowLabel As Boolean = True
        Private _BackStyleType As BackStyleType = BackStyleType.Transparent
        Private _CurrentDepartement As Departement = Departement.NonDefini
        ''' <summary>
        ''' Re-entrancy guard for OnResize: setting Height inside OnResize triggers OnResize again.
        ''' </summary>
        Private _Resizing As Boolean
#End Region

#Region "Ev�nements"
        ''' <summary>
        ''' Ev�nement associ� au changement de departement
        ''' </summary>
        <Category("Donn�es")>
        <Description("Ev�nement associ� au changement de d�partement")>
        <Browsable(True)>
        Public Event DepartementChanged As EventHandler
#End Region

#Region "M�thodes Priv�es"
        ''' <summary>
        ''' Reads the new selection from the combo and compares it with the cached value, raising
        ''' the event only on a real difference. When both the Departement setter and the combo's
        ''' ValueChanged handler reach this method for one change, the second call finds the values
        ''' equal and raises nothing.
        ''' </summary>
        Private Sub OnDepartementChanged(ByVal e As EventArgs)
            Dim lastDep As Departement = _CurrentDepartement

            _CurrentDepartement = cmbDepartement.GiveSelectedModel(Of Departement)()
            If (lastDep <> _CurrentDepartement) Then
                RaiseEvent DepartementChanged(Me, e)
            End If
        End Sub

#End Region

#Region "Constructeur"

        ''' <summary>
        ''' Cr�e une nouvelle instance de <see cref="DepartementSelector"/>
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            ' Height is fixed to the combo's height here, and OnResize enforces it afterwards, so
            ' the control never shows empty space under the combo.
            Enabled = True
            Height = cmbDepartement.Height
            _CurrentDepartement = Departement.NonDefini
            ' Pushes the field defaults onto the combo so it starts with the same title, label and
            ' style that the properties report.
            MajControl()
        End Sub
#End Region

#Region "M�thodes Publics"
        ''' <summary>
        ''' Hides the inherited Focus so that focusing the selector sends the caret into the combo
        ''' rather than into the container.
        ''' </summary>
        Overloads Sub Focus()
            cmbDepartement.Focus()
        End Sub
#End Region

#Region "M�thodes Priv�es"

        ''' <summary>
        ''' A resize that does not match the combo height is undone by setting Height back. The
        ''' inner call sees _Resizing set and does nothing, so the base OnResize runs once, from the
        ''' outer call. For example, a designer drag to 40 px with a 25 px combo ends at 25 px.
        ''' </summary>
        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            If Not _Resizing Then
                If Height <> cmbDepartement.Height Then
                    _Resizing = True
                    Height = cmbDepartement.Height
                    _Resizing = False
                End If
                MyBase.OnResize(e)
            End If
        End Sub

#End Region

#Region "Proprietes Publics"
        ''' <summary>
        ''' Each appearance setter stores its value and then calls MajControl, which copies all four
        ''' settings onto the combo, not only the one that changed.
        ''' </summary>
        <Browsable(True)>
        <Category("Apparence")>
        <DefaultValue(True)>
        <Bindable(True)>
        Public Property ListeEnabled As Boolean
            Get
                Return _ListeEnabled
            End Get

            Set(ByVal value As Boolean)
                _ListeEnabled = value
                MajControl()
            End Set
        End Property

        <Browsable(True)>
        <Category("Apparence")>
        <DefaultValue("Dept.")>
        <Bindable(True)>
        Public Property Titre As String
            Get
                Return _Titre
            End Get

            Set(ByVal value As String)
                _Titre = value
                MajControl()
            End Set
        End Property

        <Browsable(True)>
        <Category("Apparence")>
        <DefaultValue(True)>
        <Bindable(True)>
        Public Property ShowLabel As Boolean
            Get
                Return _ShowLabel
            End Get

            Set(ByVal value As Boolean)
                _ShowLabel = value
                MajControl()
            End Set
        End Property

        <Browsable(True)>
        <Category("Apparence")>
        <Bindable(True)>
        <DefaultValue(BackStyleType.Transparent)>
        Public Overloads Property BackStyleType As BackStyleType
            Get
                Return _BackStyleType
            End Get

            Set(ByVal value As BackStyleType)
                _BackStyleType = value
                MajControl()
            End Set
        End Property


        ''' <summary>
        ''' Hidden from the Properties window, so this value is never set at design time. It is set
        ''' in code or through data binding.
        ''' </summary>
        <Browsable(False)>
        <Category("Donn�es")>
        <Bindable(True)>
        <DefaultValue(Departement.NonDefini)>
        Public Property Departement As Departement
            Get
                Return _CurrentDepartement
            End Get

            Set(ByVal value As Departement)
                ' The getter returns the cached value, not the combo's, so the cache must be
                ' refreshed here. If the value is not in the list, the cache takes whatever the
                ' combo ends up selecting.
                cmbDepartement.SelectedValue = value
                OnDepartementChanged(EventArgs.Empty)
            End Set
        End Property

        <Browsable(False)>
        <Category("Donn�es")>
        <Bindable(True)>
        Public ReadOnly Property LibelleDepartement As String
            Get
                ' Built from the combo's SelectedValue (converted through Integer back to
                ' Departement), not from the cached _CurrentDepartement.
                Return CType(CInt(cmbDepartement.SelectedValue), Departement).ToDepartementString

            End Get
        End Property


#End Region

#Region "M�thodes Publics"

        Public Sub Clear()
            cmbDepartement.Clear()
        End Sub

        ''' <summary>
        ''' After selecting the first entry, each data binding is written back to its source at
        ''' once, and Validate runs, so the bound object sees the new value without waiting for
        ''' focus to leave.
        ''' </summary>
        Public Sub SelectFirstItem()
            cmbDepartement.SelectFirstItem()
            For Each bdg As Binding In Me.DataBindings
                bdg.WriteValue()
            Next bdg
            Me.Validate()
        End Sub

        Public Sub InitializeAll()
            ' Passes every enum member. InitializeFromList drops NonDefini, so that member is the
            ' only one left out.
            InitializeFromList([Enum].GetValues(GetType(Departement)).Cast(Of Departement)().ToList())
        End Sub

        Public Sub InitializeDepartements()
            ' AllFrance is added first so it heads the list, before the values found by the range
            ' scan.
            Dim deps As New List(Of Departement) From {Departement.AllFrance}

            For Each d As Departement In [Enum].GetValues(GetType(Departement))
                ' And binds tighter than Or in VB, so the test reads (0 < d < 99) or (970 < d <
                ' 990). For example, 45 and 975 are kept, while 99, 970 and 1005 are dropped.
                If d > 0 And d < 99 Or d > 970 And d < 990 Then
                    deps.Add(d)
                End If
            Next d

            InitializeFromList(deps)
        End Sub

        Public Sub InitializeRegions()
            ' AllRegions heads the list. After it come the enum values strictly between 1000 and
            ' 1100, so 1001 to 1099 in enum declaration order.
            Dim regions As New List(Of Departement) From {Departement.AllRegions}

            For Each d As Departement In [Enum].GetValues(GetType(Departement))
                If d > 1000 And d < 1100 Then
                    regions.Add(d)
                End If
            Next d

            InitializeFromList(regions)
        End Sub

        ''' <summary>
        ''' A null list throws before the combo is touched, so the current items survive a bad call.
        ''' NonDefini is always skipped, and the labels come from ToDepartementString. An empty
        ''' list, or one holding only NonDefini, leaves an empty combo. No value is passed for
        ''' selection here, unlike the zone and organisme variants.
        ''' </summary>
        Sub InitializeFromList(ByVal depts As IEnumerable(Of Departement))
            If depts Is Nothing Then Throw New ArgumentNullException(NameOf(depts))

            Dim deptItems As New DepartementComboItemCollection

            cmbDepartement.Clear()

            For Each d As Departement In depts
                If d <> Departement.NonDefini Then
                    deptItems.Add(d, d.ToDepartementString)
                End If
            Next d

            cmbDepartement.Initialize(deptItems)
            MajControl()
        End Sub

        ''' <summary>
        ''' Builds a fixed list from the four accepted values, each with its own hard-coded label,
        ''' and preselects the value passed in. For Alsace, the list holds Alsace, BasRhin and
        ''' HautRhin, with Alsace selected. Any other value throws only after cmbDepartement.Clear()
        ''' has run, so the combo is left empty.
        ''' </summary>
        Sub InitializeFromZone(ByVal dept As Departement)
            Dim deptItems As DepartementComboItemCollection
            Dim deptSelect As Departement

            deptItems = New DepartementComboItemCollection
            cmbDepartement.Clear()
            If dept = Departement.BasRhin Then
                deptItems.Add(Departement.BasRhin, "Bas-Rhin")
                deptSelect = Departement.BasRhin
            ElseIf dept = Departement.HautRhin Then
                deptItems.Add(Departement.HautRhin, "Haut-Rhin")
                deptSelect = Departement.HautRhin
            ElseIf dept = Departement.Alsace Then
                deptItems.Add(Departement.Alsace, "- ALSACE - ")
                deptItems.Add(Departement.BasRhin, "Bas-Rhin")
                deptItems.Add(Departement.HautRhin, "Haut-Rhin")
                deptSelect = Departement.Alsace
            ElseIf dept = Departement.AllFrance Then
                deptItems.Add(Departement.AllFrance, "- Tout d�part. - ")
                deptSelect = Departement.AllFrance
            Else
                Throw New ArgumentException("La valeur '{0}' n'est pas valide.".ToFormatInvariant(dept), NameOf(dept))
            End If

            cmbDepartement.Initialize(deptItems, deptSelect)
            MajControl()
        End Sub


        ''' <summary>
        ''' Chooses the list by matching IdOrganisme exactly against the codes in each Case (the
        ''' comparison is case-sensitive). An unknown code falls to Case Else, which adds and
        ''' selects a NonDefini entry. InitializeFromList never lists that value.
        ''' </summary>
        Sub InitializeFromOrganisme(ByVal orga As Organisme)
            If orga Is Nothing Then Throw New ArgumentNullException(NameOf(orga))

            Dim deptItems As DepartementComboItemCollection
            Dim deptSelect As Departement

            deptItems = New DepartementComboItemCollection
            cmbDepartement.Clear()
            Select Case orga.IdOrganisme
                Case "CRAEL", "ATMRU", "CARAE", "GDSAL", "CAIAE"
                    deptItems.Add(Departement.Alsace, "- ALSACE - ")
                    deptItems.Add(Departement.BasRhin, "Bas-Rhin")
                    deptItems.Add(Departement.HautRhin, "Haut-Rhin")
                    deptSelect = Departement.Alsace
                Case "EDE67", "GDS67"
                    deptItems.Add(Departement.BasRhin, "Bas-Rhin")
                    deptSelect = Departement.BasRhin
                Case "ALSVO"
                    deptItems.Add(Departement.AllFrance, "- Tout d�part. - ")
                    deptSelect = Departement.AllFrance
                Case Else
                    deptItems.Add(Departement.NonDefini, "- Non d�fini - ")
                    deptSelect = Departement.NonDefini
            End Select

            cmbDepartement.Initialize(deptItems, deptSelect)
            MajControl()
        End Sub

        ''' <summary>
        ''' Setting the base BackStyleType as well keeps the container's background in step with the
        ''' combo's.
        ''' </summary>
        Private Sub MajControl()
            cmbDepartement.ListeEnabled = _ListeEnabled
            cmbDepartement.Titre = _Titre
            cmbDepartement.ShowLabel = _ShowLabel
            cmbDepartement.BackStyleType = _BackStyleType
            MyBase.BackStyleType = _BackStyleType
        End Sub
#End Region

#Region "Gestion des �v�nements"
        ''' <summary>
        ''' Routes user and programmatic selection changes through the same comparison in
        ''' OnDepartementChanged, so EventArgs from the combo are not passed on.
        ''' </summary>
        Private Sub cmbDepartement_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDepartement.ValueChanged
            OnDepartementChanged(EventArgs.Empty)
        End Sub

#End Region

    End Class

End Namespace

Namespace Controls.Design
    Friend NotInheritable Class DepartementSelectorDesigner
        Inherits ControlDesigner

        Sub New()
            ' Nothing to do
        End Sub
#Disable Warning IDE0079 ' Supprimer les suppressions inutiles
#Disable Warning CA1010 ' Les collections doivent impl�menter une interface g�n�rique.
        ''' <summary>
        ''' Obtient les verbes personnalis�s pour le composant.
        ''' </summary>
#Disable Warning CA1065 ' Ne pas lever d'exceptions pour les propri�t�s de l'espace de noms
        ''' <summary>
        ''' Builds a new collection on each read, holding one action list bound to the selector
        ''' being designed.
        ''' </summary>
        Public Overrides ReadOnly Property ActionLists As System.ComponentModel.Design.DesignerActionListCollection
#Enable Warning CA1065 ' Ne pas lever d'exceptions pour les propri�t�s de l'espace de noms
            Get
                Dim actions As New DesignerActionListCollection()
                actions.Add(New DepartementSelectorActionList(Me.Control))
                Return actions
            End Get
        End Property
#Enable Warning CA1010 ' Les collections doivent impl�menter une interface g�n�rique.
#Enable Warning IDE0079 ' Supprimer les suppressions inutiles
    End Class


    Friend NotInheritable Class DepartementSelectorActionList
        Inherits DesignerActionList

        Sub New(ByVal component As IComponent)
            MyBase.New(component)
        End Sub

        ''' <summary>
        ''' Getters read the control directly. Setters go through the property descriptor so the
        ''' designer gets change notifications and can serialize and undo the edit.
        ''' </summary>
        Public Property BackStyleType As BackStyleType
            Get
                Return CType(Component, DepartementSelector).BackStyleType
            End Get

            Set(ByVal value As BackStyleType)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("BackStyleType").SetValue(Component, value)
            End Set
        End Property

        Public Property ListeEnabled As Boolean
            Get
                Return CType(Component, DepartementSelector).ListeEnabled
            End Get

            Set(ByVal value As Boolean)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("ListeEnabled").SetValue(Component, value)
            End Set
        End Property

        Public Property ShowLabel As Boolean
            Get
                Return CType(Component, DepartementSelector).ShowLabel
            End Get

            Set(ByVal value As Boolean)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("ShowLabel").SetValue(Component, value)
            End Set
        End Property

        Public Property Titre As String
            Get
                Return CType(Component, DepartementSelector).Titre
            End Get

            Set(ByVal value As String)
                ' Set the property on the control.
                TypeDescriptor.GetProperties(Component)("Titre").SetValue(Component, value)
            End Set
        End Property

        ''' <summary>
        ''' Cr�e une liste filtr�e d'�l�ments vers afficher dans la fen�tre Actions de �S�lection de g�n�rique Aller munis d'+la balise Intellisense.
        ''' </summary>
        Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
            ' The header's second argument is the category name the property items refer to, which
            ' groups all four settings under one header.
            Dim actions As New DesignerActionItemCollection()

            actions.Add(New DesignerActionHeaderItem("Apparence", "Apparence"))
            actions.Add(New DesignerActionPropertyItem(NameOf(DepartementSelector.BackStyleType), NameOf(DepartementSelector.BackStyleType), "Apparence", "D�finissez le style fond du contr�le"))
            actions.Add(New DesignerActionPropertyItem(NameOf(DepartementSelector.ListeEnabled), NameOf(DepartementSelector.ListeEnabled), "Apparence", "D�finissez si le contr�le est activ�"))
            actions.Add(New DesignerActionPropertyItem(NameOf(DepartementSelector.ShowLabel), NameOf(DepartementSelector.ShowLabel), "Apparence", "D�finissez si le titre est affich�"))
            actions.Add(New DesignerActionPropertyItem(NameOf(DepartementSelector.Titre), NameOf(DepartementSelector.Titre), "Apparence", "Titre affich�"))

            Return actions
        End Function

    End Class


End Namespace
