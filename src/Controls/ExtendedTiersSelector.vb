' Wraps an inner tiers search control (ctlRechTiers) with a search button, info labels fed by two
' binding sources, and a cheptel panel shown only for clients. At runtime, settings given to this
' control are pushed to the inner control and read back; in the designer they are only stored. A
' search goes through Rechercher, which raises NouvelleRecherche, flags the search as running,
' asks the inner control to load, then clears the flag. The inner control's loaded, not-found and
' erased events update the bound data, show a not-found message at most once per search, and are
' relayed outward.
Imports GallaTor.Common
Imports Lordaren.InterServices.Objets
Imports Lordaren.Core.Entities

Namespace Controls

    <System.ComponentModel.Designer(GetType(Lordaren.Winforms.KryptonToolkit.Controls.Design.ExtendedTiersSelectorDesigner))>
    Public NotInheritable Class ExtendedTiersSelector
        Inherits GallaTor.Winforms.KryptonToolkit.Controls.KryptonUserControl

#Region "Evenements"

        Public Event TypeTiersChanged As EventHandler
        ''' <summary>
        ''' Each raiser in this region fires its event only when the control is not hosted in the
        ''' designer, so handlers wired by the host form never run at design time.
        ''' </summary>
        Private Sub OnTypeTiersChanged(e As EventArgs)
            If Not Me.IsDesignerHosted Then
                RaiseEvent TypeTiersChanged(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised at the start of every Rechercher call, before the inner control is asked to load.
        ''' </summary>
        Public Event NouvelleRecherche As EventHandler
        Private Sub OnNouvelleRecherche(e As EventArgs)
            If Not Me.IsDesignerHosted Then
                RaiseEvent NouvelleRecherche(Me, e)
            End If
        End Sub


        ''' <summary>
        ''' Raised only when a tiers loads while Rechercher is running, right after TiersLoaded.
        ''' </summary>
        Public Event RechercheTrouve As EventHandler
        Private Sub OnRechercheTrouve(e As EventArgs)
            If Not Me.IsDesignerHosted Then
                RaiseEvent RechercheTrouve(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised together with the not-found message, so at most once per search.
        ''' </summary>
        Public Event RechercheNonTrouve As EventHandler
        Private Sub OnRechercheNonTrouve(e As EventArgs)
            If Not Me.IsDesignerHosted Then
                RaiseEvent RechercheNonTrouve(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Relayed unchanged from the inner control's own TiersLoading event.
        ''' </summary>
        Public Event TiersLoading As EventHandler(Of TiersEventArgs)
        Private Sub OnTiersLoading(e As TiersEventArgs)
            If Not Me.IsDesignerHosted Then
                RaiseEvent TiersLoading(Me, e)
            End If
        End Sub

        Public Event TiersLoaded As EventHandler(Of TiersEventArgs)
        Private Sub OnTiersLoaded(e As TiersEventArgs)
            If Not Me.IsDesignerHosted Then
                RaiseEvent TiersLoaded(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Relayed after the bound data has been cleared, so handlers see an empty control.
        ''' </summary>
        Public Event TiersErased As EventHandler(Of TiersEventArgs)
        Private Sub OnTiersErased(e As TiersEventArgs)
            If Not Me.IsDesignerHosted Then
                RaiseEvent TiersErased(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Relayed after the bound data has been cleared, so handlers see an empty control.
        ''' </summary>
        Public Event TiersNotFound As EventHandler(Of TiersEventArgs)
        Private Sub OnTiersNotFound(e As TiersEventArgs)
            If Not Me.IsDesignerHosted Then
                RaiseEvent TiersNotFound(Me, e)
            End If
        End Sub

#End Region

#Region "Constructeur"

        Public Sub New()

            ' Cet appel est requis par le concepteur.
            InitializeComponent()

            ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
            Me.AutoLoadTiers = False
            ' These assignments go through the property setters, so at runtime the inner search
            ' control receives the same defaults that the DefaultValue attributes declare: False,
            ' All, True and 12.
            Me.AllowedTiers = TiersFilterMode.All
            Me.NumTiersEnabled = True
            Me.MaxLength = 12

            ' Labels start empty so nothing shows until a tiers is loaded and the binding fills
            ' them.
            Me.lblCategorie.Text = String.Empty
            Me.lblCodeOctagri.Text = String.Empty
            Me.lblCoordonnees.Text = String.Empty
            Me.lblTelephone1.Text = String.Empty
            Me.lblTelephone2.Text = String.Empty
            Me.lblFax.Text = String.Empty
            Me.lblTypeTiers.Text = String.Empty

            ' Aligns the cheptel panel with the type the inner control starts with.
            Me.MajTypeControle()

        End Sub

#End Region

#Region "Propriétés"

        <System.ComponentModel.Browsable(True),
         System.ComponentModel.Category("Comportement du contrôle"),
         System.ComponentModel.DefaultValue(False),
         System.ComponentModel.Bindable(True)>
        Public Property AutoLoadTiers As Boolean
            Get
                Return _AutoLoadTiers
            End Get
            Set(value As Boolean)
                ' In the designer only the backing field is kept. At runtime the value goes to
                ' ctlRechTiers and the field takes back whatever that control kept, so the two
                ' stay in step even if the inner control adjusts the value.
                If Me.IsDesignerHosted Then
                    Me._AutoLoadTiers = value
                Else
                    Me.ctlRechTiers.AutoLoadTiers = value
                    Me._AutoLoadTiers = Me.ctlRechTiers.AutoLoadTiers
                End If
            End Set
        End Property


        <System.ComponentModel.Browsable(True),
         System.ComponentModel.Category("Comportement du contrôle"),
         System.ComponentModel.Bindable(True)>
        Public ReadOnly Property TypeSelectedTiers As TypeTiersEnum
            Get
                ' No backing field: the type is always read live from the inner control.
                Return ctlRechTiers.TypeSelectedTiers
            End Get
        End Property


        <System.ComponentModel.Browsable(True),
         System.ComponentModel.Category("Comportement du contrôle"),
         System.ComponentModel.DefaultValue(TiersFilterMode.All),
         System.ComponentModel.Bindable(True)>
        Public Property AllowedTiers As TiersFilterMode
            Get
                Return _AllowedTiers
            End Get
            Set(value As TiersFilterMode)
                If Me.IsDesignerHosted Then
                    Me._AllowedTiers = value
                Else
                    Me.ctlRechTiers.AllowedTiers = value
                    Me._AllowedTiers = Me.ctlRechTiers.AllowedTiers
                End If
            End Set
        End Property


        <System.ComponentModel.Browsable(True),
         System.ComponentModel.Category("Comportement du contrôle"),
         System.ComponentModel.DefaultValue(True),
         System.ComponentModel.Bindable(True)>
        Public Property NumTiersEnabled As Boolean
            Get
                Return _NumTiersEnabled
            End Get
            Set(value As Boolean)
                If Me.IsDesignerHosted Then
                    Me._NumTiersEnabled = value
                Else
                    Me.ctlRechTiers.NumTiersEnabled = value
                    Me._NumTiersEnabled = Me.ctlRechTiers.NumTiersEnabled
                End If
            End Set
        End Property

        ''' <summary>
        ''' Backing field for NumTiersEnabled; the other backing fields are grouped under Attributs.
        ''' </summary>
        Private _NumTiersEnabled As Boolean


        <System.ComponentModel.Browsable(True),
         System.ComponentModel.Category("Comportement du contrôle"),
         System.ComponentModel.DefaultValue(12),
         System.ComponentModel.Bindable(True)>
        Public Property MaxLength As Integer
            Get
                Return _MaxLength
            End Get
            Set(value As Integer)
                If Me.IsDesignerHosted Then
                    Me._MaxLength = value
                Else
                    ' Same pattern as AutoLoadTiers: after setting 12, _MaxLength holds whatever
                    ' ctlRechTiers reports back.
                    Me.ctlRechTiers.MaxLength = value
                    Me._MaxLength = Me.ctlRechTiers.MaxLength
                End If
            End Set
        End Property


        <System.ComponentModel.Browsable(True),
         System.ComponentModel.Category("Comportement du contrôle"),
         System.ComponentModel.Bindable(True)>
        Public ReadOnly Property CurrentMaxLength As Integer
            Get
                ' Read live from the inner control rather than from _MaxLength.
                Return Me.ctlRechTiers.CurrentMaxLength
            End Get
        End Property


        <System.ComponentModel.Browsable(False),
         System.ComponentModel.Category("Gestion du Tiers"),
         System.ComponentModel.Bindable(True),
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property NumeroTiers As IdentifiantTiers
            Get
                ' The null-conditional operator returns Nothing when no tiers is loaded.
                Return _Tiers?.NumeroTiers
            End Get
        End Property

        <System.ComponentModel.Browsable(False),
         System.ComponentModel.Category("Gestion du Tiers"),
         System.ComponentModel.Bindable(True),
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Tiers As Tiers
            Get
                Return Me._Tiers
            End Get
        End Property

#End Region

#Region "Attributs"

        ''' <summary>
        ''' Set only in the TiersLoaded handler and cleared to Nothing on erase or not-found.
        ''' </summary>
        Dim _Tiers As Tiers

        ''' <summary>
        ''' True only during the synchronous LoadTiers call in Rechercher, so the handlers can tell
        ''' a user search from any other load.
        ''' </summary>
        Private _RechercheRunning As Boolean
        ''' <summary>
        ''' Set at the start of each search and cleared after the first not-found message, so an
        ''' erase and a not-found within the same search show only one message.
        ''' </summary>
        Private _ShowMessageToUser As Boolean
        Private _AutoLoadTiers As Boolean
        Private _AllowedTiers As TiersFilterMode
        Private _MaxLength As Integer
#End Region

#Region "Méthodes"

        ''' <summary>
        ''' Event handler. Called by btnRechercher for click events.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub Btn_Rechercher_Click(sender As Object, e As EventArgs) Handles btnRechercher.Click
            Rechercher()
        End Sub


        Private Sub ctlRechTiers_Changed(sender As Object, e As EventArgs) Handles ctlRechTiers.Changed
            ' The search button is enabled only when the inner control holds a number that is
            ' valid. LanceRecherche relies on this state to decide whether to search.
            Me.btnRechercher.Enabled = Me.ctlRechTiers.NumeroTiers IsNot Nothing AndAlso Me.ctlRechTiers.NumeroTiers.IsValid
        End Sub


        Private Sub ctlRechTiers_TiersErased(sender As Object, e As TiersEventArgs) Handles ctlRechTiers.TiersErased

            ' Pas de tiers
            Me._Tiers = Nothing
            ' The data sources are reset to types rather than Nothing, so bound labels keep their
            ' schema but show no values.
            Me.dBindTiers.DataSource = GetType(Tiers)
            Me.dBindInfoCheptel.DataSource = GetType(ICheptelInfo)

            ' Mise à jour de l'ihm
            If (Me._RechercheRunning And Me._ShowMessageToUser) Then
                GallaTor.UI.Core.UserMessage.MessageCritical("Tiers inconnu", "Le tiers '{0}' n'existe pas.", e.FormattedNumeroTiers)
                Me.OnRechercheNonTrouve(EventArgs.Empty)
                Me._ShowMessageToUser = False
            End If

            ' Declenchement de l'event
            Me.OnTiersErased(e)

        End Sub


        Private Sub ctlRechTiers_TiersNotFound(sender As Object, e As TiersEventArgs) Handles ctlRechTiers.TiersNotFound

            ' Pas de tiers
            Me._Tiers = Nothing
            Me.dBindTiers.DataSource = GetType(Tiers)
            Me.dBindInfoCheptel.DataSource = GetType(ICheptelInfo)

            ' Mise à jour de l'ihm
            If (Me._RechercheRunning And Me._ShowMessageToUser) Then
                GallaTor.UI.Core.UserMessage.MessageCritical("Tiers inconnu", "Le tiers '{0}' n'existe pas.", e.FormattedNumeroTiers)
                Me.OnRechercheNonTrouve(EventArgs.Empty)
                Me._ShowMessageToUser = False
            End If

            ' Declenchement de l'event
            Me.OnTiersNotFound(e)

        End Sub


        Private Sub ctlRechTiers_TiersLoaded(sender As Object, e As TiersEventArgs) Handles ctlRechTiers.TiersLoaded

            ' The loaded tiers is taken from the inner control, which owns the load.
            Me._Tiers = Me.ctlRechTiers.Tiers
            Me.dBindTiers.DataSource = Me._Tiers

            ' A tiers without cheptel info falls back to the type, so the cheptel labels are
            ' cleared instead of keeping the previous values.
            If (Me._Tiers.InfoCheptel Is Nothing) Then
                Me.dBindInfoCheptel.DataSource = GetType(ICheptelInfo)
            Else
                Me.dBindInfoCheptel.DataSource = Me._Tiers.InfoCheptel
            End If

            ' TiersLoaded fires for every load; RechercheTrouve fires only when the load came from
            ' Rechercher.
            Me.OnTiersLoaded(e)
            If (Me._RechercheRunning) Then
                Me.OnRechercheTrouve(EventArgs.Empty)
            End If

        End Sub


        Private Sub ctlRechTiers_TiersLoading(sender As Object, e As TiersEventArgs) Handles ctlRechTiers.TiersLoading
            Me.OnTiersLoading(e)
        End Sub


        Private Sub ctlRechTiers_TypeTiersChanged(sender As Object, e As EventArgs) Handles ctlRechTiers.TypeTiersChanged
            ' The panel is updated before the event, so handlers see the final layout.
            MajTypeControle()
            Me.OnTypeTiersChanged(EventArgs.Empty)
        End Sub


        Private Sub lblCodeOctagri_LinkClicked(sender As Object, e As EventArgs) Handles lblCodeOctagri.LinkClicked
            ' Reads the inner control's current tiers, not _Tiers, and does nothing when none is
            ' loaded.
            Dim tiersCharge As Tiers = Me.ctlRechTiers.Tiers
            If (tiersCharge IsNot Nothing) Then
                ' The Using block disposes whatever OpenUrl returns as soon as the call completes.
                Using Navigateur.OpenUrl(tiersCharge.LienHttpOctagri)
                End Using
            End If
        End Sub

        Public Sub SelectTypeTiers(eType As TypeTiersEnum)
            Me.ctlRechTiers.SelectTypeTiers(eType)
        End Sub

        Private Sub MajTypeControle()
            ' Shown only when the selected type is Client; every other type hides the cheptel
            ' panel.
            Me.panInfoCheptel.Visible = Me.ctlRechTiers.TypeSelectedTiers = TypeTiersEnum.Client
        End Sub
        Public Sub SetNumTiers(numTiers As IdentifiantTiers, bLoad As Boolean)
            ' When bLoad is True, the call goes through LanceRecherche, which searches only if
            ' btnRechercher is enabled. When it is False, only the number is set.
            Me.ctlRechTiers.NumeroTiers = numTiers
            If bLoad Then
                Me.LanceRecherche()
            End If
        End Sub

        ''' <summary>
        ''' Public entry guarded by the same button state as a user click, so an invalid or missing
        ''' number starts no search.
        ''' </summary>
        Public Sub LanceRecherche()
            If Me.btnRechercher.Enabled Then
                Rechercher()
            End If
        End Sub

        ''' <summary>
        ''' Delegates entirely to the inner control. Any clearing of bound data happens through the
        ''' events that control raises.
        ''' </summary>
        Public Sub Reset()
            Me.ctlRechTiers.Reset()
        End Sub

        Private Sub Rechercher()
            ' NouvelleRecherche fires before the flags are set, so its handlers run outside the
            ' search state.
            Me.OnNouvelleRecherche(EventArgs.Empty)
            Me._RechercheRunning = True
            Me._ShowMessageToUser = True
            ' LoadTiers is called synchronously, so the loaded, not-found and erased handlers it
            ' triggers see both flags set. The running flag is cleared afterwards, so loads from
            ' other sources neither show messages nor raise RechercheTrouve.
            Me.ctlRechTiers.LoadTiers()
            Me._RechercheRunning = False
            ' Focus returns to the inner control after each search, found or not.
            Me.ctlRechTiers.Focus()
        End Sub


#End Region

    End Class
End Namespace
