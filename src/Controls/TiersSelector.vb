Imports System.Globalization
Imports Lordaren.Apps.GestIpg
Imports Lordaren.Authentication.Entities
Imports Lordaren.Core.Entities
Imports Lordaren.InterServices.Objets
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports Krypton.Toolkit
Imports GallaTor.Extensions
Imports Microsoft.Extensions.DependencyInjection

#Disable Warning IDE0044 ' Ajouter un modificateur readonly
Namespace Controls

    <ComponentModel.Designer(GetType(Design.TiersSelectorDesigner))>
    Public NotInheritable Class TiersSelector
        Inherits KryptonUserControl

#Enable Warning IDE0044 ' Ajouter un modificateur readonly

        ''' <summary>
        ''' Champ stockant l'objet Tiers chargé
        ''' </summary>
        Private _Tiers As Tiers

        ''' <summary>
        ''' Champ stockant le numéro du tiers à charger
        ''' </summary>
        Private _NumeroTiers As IdentifiantTiers

        ''' <summary>
        ''' Champ stockant le type de tiers ŕ charger
        ''' </summary>
        Private _AllowedTiers As TiersFilterMode

        ''' <summary>
        ''' Champs pour stocker le type de tiers sélectionné pour la saisie
        ''' </summary>
        Private _TypeSelectedTiers As TypeTiersEnum

        ''' <summary>
        ''' Champs stockant le max length actuel du tiers
        ''' </summary>
        Private _MaxLength As Integer

        ''' <summary>
        ''' Champs stockant l'état du numéro du tiers (paramétrage Enable ou Disable du champs de saisie associé)
        ''' </summary>
        Private _PropNumTiersEnabled As Boolean

        ''' <summary>
        ''' Champ stockant la longueur de saisie maximum définie par l'utilisateur
        ''' </summary>
        Private _PropMaxLength As Integer

        ''' <summary>
        ''' Champ stockant l'état de chargement du tiers (True = en cours de chargement; False = Chargement terminé ou tiers non-chargé)
        ''' </summary>
        Private _TiersLoading As Boolean

        ''' <summary>
        ''' Champ stockant l'utilisateur connecté à l'application appelante
        ''' </summary>
        Private ReadOnly _User As User

        ''' <summary>
        ''' Champ stockant le verrouillage du chargement du tiers pendant l'initialisation
        ''' </summary>
        Private ReadOnly _LockLoadTiers As Boolean

        ''' <summary>
        ''' Champ stockant l'état de verroulage de la mise ŕ jour du Text Box associé : Pas de propagation d'event
        ''' </summary>
        Private _IsTextboxUpdating As Boolean

        ''' <summary>
        ''' Champ stockant l'état de chargement du contrôle associé
        ''' </summary>
        Private _ItemCheckedProcessing As Boolean

        ''' <summary>
        ''' Champ stockant les types de tiers possibles dans le menu contextuel
        ''' </summary>
        Private _PossibleTiersList As List(Of TypeTiersEnum)

        ''' <summary>
        ''' Champs qui sert ŕ traiter les touches tapper (chiffre ou lettre)
        ''' </summary>
        Private _HandleKeyPress As Boolean

        ''' <summary>
        ''' Evenement lancé lors de la modif du controle
        ''' </summary>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Données")>
        <ComponentModel.Description("Evènement associé au changement de valeur du contrôle")>
        Public Shadows Event Changed As EventHandler

        ''' <summary>
        ''' Events are never raised while hosted in the designer; the same holds for every On method
        ''' below.
        ''' </summary>
        Private Sub OnChanged(e As EventArgs)
            If Not IsDesignerHosted Then
                RaiseEvent Changed(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Evènement lancé lorsqu'on change le typeTiers
        ''' </summary>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Données")>
        <ComponentModel.Description("Evènement associé au changement de type de tiers")>
        Public Event TypeTiersChanged As EventHandler

        Private Sub OnTypeTiersChanged(e As EventArgs)
            If Not IsDesignerHosted Then
                RaiseEvent TypeTiersChanged(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Evènement lancé lors du chargement du tier via le TierLoader
        ''' </summary>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Données")>
        <ComponentModel.Description("Evènement associé au chargement d'un tiers")>
        Public Event TiersLoading As EventHandler(Of TiersEventArgs)

        Private Sub OnTiersLoading(e As TiersEventArgs)
            If Not IsDesignerHosted Then
                RaiseEvent TiersLoading(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Evenement lancé quand le tiers est chargé
        ''' </summary>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Données")>
        <ComponentModel.Description("Evènement associé ŕ la fin de chargement d'un tiers")>
        Public Event TiersLoaded As EventHandler(Of TiersEventArgs)

        Private Sub OnTiersLoaded(e As TiersEventArgs)
            If Not IsDesignerHosted Then
                RaiseEvent TiersLoaded(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Evènement lancé lorsqu'on efface le tiers
        ''' </summary>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Données")>
        <ComponentModel.Description("Evènement associé ŕ l'effacement d'un tiers")>
        Public Event TiersErased As EventHandler(Of TiersEventArgs)

        Private Sub OnTiersErased(e As TiersEventArgs)
            If Not IsDesignerHosted Then
                RaiseEvent TiersErased(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Evènement lancé lorsqu'un tiers n'est pas trouvé dans l'application
        ''' </summary>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Données")>
        <ComponentModel.Description("Evènement associé d'un tiers")>
        Public Event TiersNotFound As EventHandler(Of TiersEventArgs)

        Private Sub OnTiersNotFound(e As TiersEventArgs)
            If Not IsDesignerHosted Then
                RaiseEvent TiersNotFound(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Champs pour stocker l'état de chargement automatique du tier
        ''' </summary>
#Disable Warning IDE0044 ' Ajouter un modificateur readonly
        Private _AutoLoadTiers As Boolean
#Enable Warning IDE0044 ' Ajouter un modificateur readonly

        Private _Disposed As Boolean = False

        Public Sub New()
            InitializeComponent()
            ' The load lock is set first so that the SelectTypeTiers and Reset calls below cannot
            ' start a load while the control is still being built. It is cleared only after Reset
            ' at the end.
            _LockLoadTiers = True
            _IsTextboxUpdating = False
            _PropNumTiersEnabled = True
            _PropMaxLength = 12
            _TypeSelectedTiers = TypeTiersEnum.None
            Height = txtNumTiers.Height
            AutoLoadTiers = True
            _AllowedTiers = TiersFilterMode.All
            ' Builds the allowed list before a type is chosen below.
            MajAllowedTiers()
            ' Without Services there is no user, and the type starts at None.
            If Services Is Nothing Then
                SelectTypeTiers(TypeTiersEnum.None)
            Else
                ' GetRequiredService throws when GestIpgRuntimeSettings is not registered.
                Dim runtime As GestIpgRuntimeSettings = Services.GetRequiredService(Of GestIpgRuntimeSettings)()
                _User = runtime.User
                If _User Is Nothing Then
                    SelectTypeTiers(TypeTiersEnum.None)
                Else
                    SelectTypeTiers(_User.DefaultTiersType)
                End If
            End If

            ' These Tags are what the menu handler converts into the selected type.
            cmnuChoixCheptel.Tag = TypeTiersEnum.Cheptel
            cmnuChoixEntrepriseAgricole.Tag = TypeTiersEnum.EntrepriseAgricole
            Reset()
            _LockLoadTiers = False

        End Sub

        ''' <summary>
        ''' Méthode permettant de placer le focus sur la zone de saisie
        ''' </summary>
        ''' <returns></returns>
        Public Shadows Function Focus() As Boolean
            ' Shadows Focus so that focusing the control focuses the number box.
            Return txtNumTiers.Focus
        End Function

        ''' <summary>
        ''' Handles the <see cref="E:Resize" /> event.
        ''' </summary>
        ''' <param name="e">The <see cref="T:System.EventArgs"></see> instance containing the event data.</param>
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            ' The height always snaps back to the number box height, so the control cannot be made
            ' taller. The drop button follows the height.
            If Height <> txtNumTiers.Height Then
                Height = txtNumTiers.Height
            End If
            dbbChoixTypeTiers.Height = Height
        End Sub

        ''' <summary>
        ''' Propriété permettant de gérer le chargement automatique du tiers dans l'environnement GestIpg
        ''' </summary>
        ''' <returns>Renvoie true si le chargement automatique est activé</returns>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Comportement du contrôle")>
        <ComponentModel.Bindable(True)>
        <ComponentModel.DefaultValue(True)>
        Public Property AutoLoadTiers As Boolean
            Get
                Return _AutoLoadTiers
            End Get
            Set
                _AutoLoadTiers = Value
            End Set
        End Property

        ''' <summary>
        ''' Propriété contenant le type de tiers actuellement sélectionné dans le contrôle
        ''' </summary>
        ''' <returns>retourne le type de tiers actuellement sélectionné</returns>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Comportement du contrôle")>
        <ComponentModel.Bindable(True)>
        Public ReadOnly Property TypeSelectedTiers As TypeTiersEnum
            Get
                Return _TypeSelectedTiers
            End Get
        End Property

        ''' <summary>
        ''' Propriété permettant de filtrer les types de tiers qui pourront etres sélectionnés dans le contrôle
        ''' </summary>
        ''' <returns>retourne une liste de type de tiers </returns>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Comportement du contrôle")>
        <ComponentModel.Bindable(True)>
        <ComponentModel.DefaultValue(TiersFilterMode.All)>
        Public Property AllowedTiers As TiersFilterMode
            Get
                Return _AllowedTiers
            End Get
            Set
                _AllowedTiers = Value
                MajAllowedTiers()
                SelectTypeTiers(_TypeSelectedTiers)
                MajControl()
            End Set
        End Property

        ''' <summary>
        ''' Propriété permettant d'activer ou désactiver le champs de saisie du numéro du tiers. L'entéte numéro de tiers est toujours active
        ''' </summary>
        ''' <returns>Retourne true si le champs numéro de tiers est actif</returns>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Comportement du contrôle")>
        <ComponentModel.Bindable(True)>
        <ComponentModel.DefaultValue(True)>
        Public Property NumTiersEnabled As Boolean
            Get
                Return _PropNumTiersEnabled
            End Get
            Set
                _PropNumTiersEnabled = Value
                MajControl()
            End Set
        End Property

        ''' <summary>
        ''' Propriété permettant de savoir quelle sera la saisie maximum ŕ l'aide du builder
        ''' </summary>
        ''' <returns>renvoie la saisie maximum</returns>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Comportement du contrôle")>
        <ComponentModel.Bindable(True)>
        <ComponentModel.DefaultValue(12)>
        Public Property MaxLength As Integer
            Get
                Return _PropMaxLength
            End Get
            Set
                ' Clamped to 1 through 16, so 20 becomes 16 and 0 becomes 1.
                If Value > 16 Then Value = 16
                If Value < 1 Then Value = 1
                _PropMaxLength = Value
                MajControl()
            End Set
        End Property

        ''' <summary>
        ''' Propriété permettant de savoir quelle est la current longeur autorisée pour la saisie
        ''' </summary>
        ''' <returns> saisi autorisée</returns>
        <ComponentModel.Browsable(True)>
        <ComponentModel.Category("Comportement du contrôle")>
        <ComponentModel.Bindable(True)>
        Public ReadOnly Property CurrentMaxLength As Integer
            Get
                Return _MaxLength
            End Get
        End Property

        ''' <summary>
        ''' Propriété contenant le numéro de tiers associé ŕ chargé via l'interface TiersLoader
        ''' </summary>
        ''' <value>Numéro du tiers a charger</value>
        ''' <returns>Retourne un IdentifiantTiers</returns>
        <ComponentModel.Browsable(False)>
        <ComponentModel.Category("GestTiers")>
        <ComponentModel.Bindable(True)>
        <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property NumeroTiers As IdentifiantTiers
            Get
                Return _NumeroTiers
            End Get
            Set
                ' Setting the number is ignored while a load runs, so a TiersLoading or
                ' TiersLoaded handler that assigns NumeroTiers has no effect.
                If _TiersLoading Then Exit Property ' Cas de modif du texte par l'appel ŕ une seconde form alors que l'on sauvegarde le tiers de la première form
                ' Object.Equals returns True when both are Nothing or the same reference;
                ' otherwise it uses the instance Equals.
                If Equals(_NumeroTiers, Value) Then Exit Property ' si le numéro est identique - Pas d'action ŕ faire
                ' Nothing clears the number under the current type, empties the box and drops any
                ' loaded tiers.
                If Value Is Nothing Then ' Pas de valeur passé : on est dans le cas d'un Clear                    
                    _NumeroTiers = New IdentifiantTiers(_TypeSelectedTiers)
                    UpdateTextboxContent()
                    ResetTiers() ' on reset le tiers
                Else
                    ' The type is selected first, since a change of type clears the number.
                    SelectTypeTiers(Value.TypeTiers) ' on lance le process de sélection du type de tiers en conformité avec le numéro de tiers transmis
                    _NumeroTiers = Value
                    UpdateTextboxContent()
                    ' LoadTiers does nothing when the number is invalid or a load is locked.
                    LoadTiers()
                End If

            End Set
        End Property

        ''' <summary>
        ''' Propriété contenant le tiers chargé par le TierLoader
        ''' </summary>
        ''' <returns>Un objet Tiers chargé par le tierloader</returns>
        <ComponentModel.Browsable(False)>
        <ComponentModel.Category("GestTiers")>
        <ComponentModel.Bindable(True)>
        <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Tiers As Tiers
            Get
                Return _Tiers
            End Get
        End Property

        ''' <summary>
        ''' Propriété renvoyant le numéro de tiers saisi formaté
        ''' </summary>
        ''' <returns>Le numéro de tiers formaté ou une chaîne vide</returns>
        <ComponentModel.Browsable(False)>
        <ComponentModel.Category("GestTiers")>
        <ComponentModel.Bindable(True)>
        Public ReadOnly Property FormattedNumeroTiersSaisi As String
            Get
                If _NumeroTiers IsNot Nothing Then Return _NumeroTiers.ToString
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Propriété permettant de savoir si le numéro de tiers est complet (complet = saisi en entier = 8 chiffres pour un tiers CO; >0 )
        ''' </summary>
        ''' <returns>Boolean si saisi complet</returns>
        <ComponentModel.Browsable(False)>
        <ComponentModel.Category("GestTiers")>
        <ComponentModel.Bindable(True)>
        Public ReadOnly Property NumeroTiersComplete As Boolean
            Get
                ' EntrepriseAgricole is complete when the text parses as a Long greater than zero:
                ' "00001234" is complete, while "0" and "" are not. Cheptel and Fournises need
                ' exactly CurrentMaxLength characters, so with a limit of 8, seven characters are
                ' incomplete. None and any other type count as complete.
                Select Case _TypeSelectedTiers
                    Case TypeTiersEnum.EntrepriseAgricole : Return If(
                            Long.TryParse(txtNumTiers.Text, Nothing),
                            Long.Parse(txtNumTiers.Text) > 0L,
                            False)
                    Case TypeTiersEnum.None : Return True
                    Case TypeTiersEnum.Cheptel, TypeTiersEnum.Fournises : Return txtNumTiers.Text.Length() = CurrentMaxLength
                End Select

                Return True
            End Get
        End Property

#Region "Gestion du tiers Textbox"

        ''' <summary>
        ''' méthode permettant de passé un tiers en majuscule sélection le texte
        ''' </summary>
        ''' <param name="sender">Send Kryptontextbox</param>
        ''' <param name="e">Args de l'event</param>
        Private Sub txtNumTiers_Enter(sender As Object, e As EventArgs) Handles txtNumTiers.Enter
            txtNumTiers.SelectAll()
        End Sub

        ''' <summary>
        ''' méthode permettant de lancé la méthode Validating lors d'un appuie sur la touche entrer
        ''' </summary>
        ''' <param name="sender">sender object Tiers</param>
        ''' <param name="e">Args de l'événement du clavier</param>
        Private Sub txtNumTiers_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumTiers.KeyDown
            ' Enter is swallowed, then Tab and Enter are queued to the active window. Tab moves
            ' focus on, which runs Validating, and Enter then reaches whichever control received
            ' focus.
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
                SendKeys.Send("{TAB}")
                SendKeys.Send("{ENTER}")
            Else
                ' KeyDown decides whether the following KeyPress is swallowed. Top-row digits,
                ' keypad digits and Backspace pass. The flag is shared with the header box.
                _HandleKeyPress = Not ((e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9) Or (e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9) Or e.KeyCode = Keys.Back)
            End If
        End Sub

        ''' <summary>
        ''' méthode permettant de ne pas prendre en compte toutes la touches autre que les chiffres (valeur strict)
        ''' </summary>
        ''' <param name="sender"> sender object Tiers </param>
        ''' <param name="e">Args de l'événement du clavier</param>
        Private Sub txtNumTiers_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumTiers.KeyPress
            ' The flag is reset after one swallowed key so that it cannot block later keys.
            If _HandleKeyPress Then
                e.Handled() = True
                _HandleKeyPress = False
            End If
        End Sub

        ''' <summary>
        ''' méthode permettant de lancé l'event changed lors d'un changement de Text
        ''' </summary>
        ''' <param name="sender">sender object Tiers</param>
        ''' <param name="e">Args de l'événement du clavier</param>
        Private Sub txtNumTiers_TextChanged(sender As Object, e As EventArgs) Handles txtNumTiers.TextChanged
            ' Skips the writes made by UpdateTextboxContent, so they are neither re-parsed nor
            ' reported through Changed.
            If _IsTextboxUpdating Then Exit Sub ' Inhibe le fonctionnement car ce cas a déjŕ été traité dans une première itération
            UpdateNumeroTiers()
            OnChanged(e)
            ' Focus advances automatically once the limit is reached, but only when the inner
            ' TextBox has focus, so text set from code does not move focus.
            If txtNumTiers.Text.Length >= CurrentMaxLength And txtNumTiers.TextBox.Focused Then
                SendKeys.Send("{TAB}")
            End If
        End Sub

        ''' <summary>
        ''' Méthode permettant de sélectionner la saisie actuelle de l'entéte Tiers
        ''' </summary>
        ''' <param name="sender">INherited Object</param>
        ''' <param name="e">Arg event Enter</param>
        Private Sub txtEnteteNumero_Enter(sender As Object, e As EventArgs) Handles txtEnteteNumero.Enter
            txtEnteteNumero.SelectAll()
        End Sub

        ''' <summary>
        ''' Méthode s'executant lors de la frappe d'une touche dans le textbox de l'entéte
        ''' </summary>
        ''' <param name="sender">Sender KeyboardEvent</param>
        ''' <param name="e">Arg KeyboardEvent</param>
        Private Sub txtEnteteNumero_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEnteteNumero.KeyDown
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True
                SendKeys.Send("{TAB}")
                SendKeys.Send("{ENTER}")
            Else
                ' The header accepts only letters A to Z and Backspace.
                _HandleKeyPress = Not ((e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z) Or e.KeyCode = Keys.Back)
            End If
        End Sub

        ''' <summary>
        ''' Méthode permettant de ne pas prendre en compte texte rentré par l'utilisateur
        ''' </summary>
        ''' <param name="sender">Sender KeyboardEvent</param>
        ''' <param name="e">Arg KeyboardEvent</param>
        Private Sub txtEnteteNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEnteteNumero.KeyPress
            If _HandleKeyPress Then
                e.Handled() = True
                _HandleKeyPress = False
            End If
        End Sub

        ''' <summary>
        ''' méthode lugeant automatiquement les modif de saisie sur le txbox de l'entete et la maj du numero de tiers associé
        ''' </summary>
        ''' <param name="sender">Send de la modif</param>
        ''' <param name="e">Args de la modif</param>
        Private Sub txtEnteteNumero_TextChanged(sender As Object, e As EventArgs) Handles txtEnteteNumero.TextChanged
            ' The header reacts at two characters and at the one-letter "E". "FR" truncates the
            ' number to 8 characters and sets the limit to 8, "E" to 9; other two-letter headers
            ' fall back to the MaxLength property.
            If txtEnteteNumero.Text.Length = 2 Or txtEnteteNumero.Text = "E" Then
                If txtEnteteNumero.Text = "FR" Then
                    If txtNumTiers.Text.Length > 8 Then
                        txtNumTiers.Text = txtNumTiers.Text.Substring(0, 8)
                    End If
                    _MaxLength = 8
                ElseIf txtEnteteNumero.Text = "E" Then
                    If txtNumTiers.Text.Length > 9 Then
                        txtNumTiers.Text = txtNumTiers.Text.Substring(0, 9)
                    End If
                    _MaxLength = 9
                Else
                    _MaxLength = _PropMaxLength
                End If
                txtNumTiers.MaxLength = _MaxLength
                ' Focus moves to the number once the two-character header is complete.
                txtNumTiers.Focus()
            End If
            ' The number is rebuilt on every header change, not only at two characters.
            UpdateNumeroTiers()
            OnChanged(e)
        End Sub

#End Region

#Region "Validate Textbox"

        ''' <summary>
        ''' Méthode permettant de gérer et d'effacer le message d'erreur une fois le tiers saisi
        ''' </summary>
        ''' <param name="sender"> sender </param>
        ''' <param name="e"> EventArgs</param>
        Private Sub txtNumTiers_Validated(sender As Object, e As EventArgs) Handles txtNumTiers.Validated ' Permet d'effacer le message d'erreur
            ' Validated runs only after Validating was not cancelled, so the error is cleared and
            ' the text is reformatted from _NumeroTiers.
            ErrProvider.SetError(txtNumTiers, String.Empty) ' On efface l'erreur de saisie considéré comme remplie par l'action utilisateur
            UpdateTextboxContent() ' On lance la maj du formatage de la saisie
        End Sub

        ''' <summary>
        ''' méthode lancé par le grand textBox et l'auto tabindex qui permet de lancer le chargement automatique du tiers
        ''' </summary>
        ''' <param name="sender">Object Tiers</param>
        ''' <param name="e">Args validating</param>
        Private Sub Txt_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtNumTiers.Validating, txtEnteteNumero.Validating
            UpdateNumeroTiers()
            ' A loaded tiers is dropped once the typed number becomes invalid, which raises
            ' TiersErased.
            If _Tiers IsNot Nothing AndAlso Not _NumeroTiers.IsValid Then
                ResetTiers()
            End If
            ' Only a valid number is loaded, and only when AutoLoadTiers is on. On failure the
            ' error icon is shown and the Cancel keeps focus in the box until the number loads or
            ' is no longer valid.
            If AutoLoadTiers And _NumeroTiers.IsValid Then
                Dim errormessage As String = "Le tiers '{0}' n'a pas pé ętre chargé automatiquement.".ToFormatInvariant(_NumeroTiers.ToString)
                LoadTiers(_NumeroTiers)
                If _Tiers Is Nothing Then
                    ErrProvider.SetIconAlignment(txtNumTiers, ErrorIconAlignment.MiddleLeft)
                    ErrProvider.SetError(txtNumTiers, errormessage)
                    e.Cancel = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' Méthode permettant de reconstituer l'identifiant tiers ŕ partir de l'entete et du Tiers
        ''' </summary>
        Private Sub UpdateNumeroTiers()
            Dim entete As String = txtEnteteNumero.Text.Trim.ToUpperInvariant
            Dim numero As String = txtNumTiers.Text.Trim.ToUpperInvariant
            ' With header "E", every E is removed, then the rest is parsed and zero-padded to 9
            ' digits. For example, "E1234" becomes "1234" and then "000001234".
            If entete = "E" And Not String.IsNullOrEmpty(numero) Then
                numero = numero.Replace("E", "")
                numero = Long.Parse(numero, CultureInfo.CurrentCulture).ToString("000000000", CultureInfo.CurrentCulture)
            End If
            ' The identifier always takes the selected type, not one derived from the header text.
            _NumeroTiers = New IdentifiantTiers(numero, _TypeSelectedTiers)
        End Sub

#End Region

        ''' <summary>
        ''' Méthode permettant de sélectionner le type de tiers ŕ utiliser. Lance un event TypeTiersChanged si la sélection est différente
        ''' </summary>
        ''' <param name="eType">Argument de type lié ŕ un enum représantant les types de tiers possible</param>        
        Public Sub SelectTypeTiers(eType As TypeTiersEnum)
            If IsDesignerHosted Then Exit Sub 'Si on est dans le design
            ' The list is built on the first call, which can come before the constructor's own
            ' MajAllowedTiers.
            If _PossibleTiersList Is Nothing Then ' Cas du démarrage
                MajAllowedTiers()
            End If
            ' A requested type that is allowed replaces the current one unless they are equal. A
            ' type that is not allowed keeps the current type if that is still allowed; otherwise
            ' the type falls back to None.
            If _PossibleTiersList.Contains(eType) Then 'Si le type de tiers demandé est dans la liste des types de tiers possibles
                If _TypeSelectedTiers = eType Then Exit Sub ' Si c'est le męme, rien ŕ faire
                _TypeSelectedTiers = eType ' On affecte
            Else ' Sinon
                If _PossibleTiersList.Contains(_TypeSelectedTiers) Then Exit Sub  ' Si type actuel est possible, on ne change rien
                If _TypeSelectedTiers = TypeTiersEnum.None Then Exit Sub ' Si on est déjà en None, rien à faire
                _TypeSelectedTiers = TypeTiersEnum.None ' Sinon on passe en Null pour déclencher le reste
            End If
            ' Clearing the text raises TextChanged, which rebuilds the number and raises Changed,
            ' unless a textbox update is already running.
            txtNumTiers.Text = String.Empty
            _NumeroTiers = New IdentifiantTiers(eType)
            ' Reached only when the selected type actually changed; every other path returns
            ' earlier.
            OnTypeTiersChanged(EventArgs.Empty)
            UpdateTextboxContent()

        End Sub

        ''' <summary>
        ''' méthode permettant de régler le caractčre de saisie sur le TiersControl
        ''' </summary>
        Private Sub UpdateTextboxContent()
            ' Reentrancy guard: writes made here also reach txtNumTiers_TextChanged, which returns
            ' early while the flag is set.
            If _IsTextboxUpdating Then Exit Sub ' On est déjŕ en cours de mise ŕ jour, on quitte 
            _IsTextboxUpdating = True ' On verrouille la mise ŕ jour pour éviter les doublons et récursivités
            '*** Bloc de Mise ŕ jour **
            If _NumeroTiers Is Nothing Then _NumeroTiers = New IdentifiantTiers(_TypeSelectedTiers)
            ' Writing the header raises the header's TextChanged when the text differs. That
            ' handler is not guarded by _IsTextboxUpdating, so it rebuilds _NumeroTiers from both
            ' boxes and raises Changed before the number box is written below.
            txtEnteteNumero.Text = IdentifiantTiers.GiveEnteteDefaut(_TypeSelectedTiers)
            lblEnteteNumero.Text = IdentifiantTiers.GiveEnteteDefaut(_TypeSelectedTiers)
            txtNumTiers.Text = _NumeroTiers.NumeroSansEntete.ToUpperInvariant
            '*** Fin de mise ŕ jour ***
            _IsTextboxUpdating = False
            MajControl()
        End Sub

        ''' <summary>
        ''' méthode permettant de réguler les affichages et action utilisateur lors d'un changement de tiers
        ''' </summary>
        Private Sub MajControl()
            If IsDesignerHosted Then Exit Sub 'Si on est dans le design
            'Référentiel de menu à cocher
            If Not _ItemCheckedProcessing Then
                Select Case _TypeSelectedTiers
                    Case TypeTiersEnum.Cheptel
                        cmnuChoixCheptel.Checked = True
                        ' Cheptel and EntrepriseAgricole take their default length from
                        ' IdentifiantTiers. The MaxLength property only applies to None, Fournises
                        ' and any other type.
                        _MaxLength = IdentifiantTiers.GiveLongueurNumeroDefaut(TypeTiersEnum.Cheptel)
                    Case TypeTiersEnum.EntrepriseAgricole
                        cmnuChoixEntrepriseAgricole.Checked = True
                        _MaxLength = IdentifiantTiers.GiveLongueurNumeroDefaut(TypeTiersEnum.EntrepriseAgricole)
                    Case TypeTiersEnum.None, TypeTiersEnum.Fournises
                        cmnuChoixCheptel.Checked = False
                        cmnuChoixEntrepriseAgricole.Checked = False
                        _MaxLength = _PropMaxLength
                    Case Else
                        cmnuChoixCheptel.Checked = False
                        cmnuChoixEntrepriseAgricole.Checked = False
                        _MaxLength = _PropMaxLength
                End Select

            End If
            txtNumTiers.MaxLength = _MaxLength

            ' Only Cheptel, EntrepriseAgricole and Fournises get an editable number box, still
            ' subject to NumTiersEnabled. The header box is never enabled in any branch, only
            ' shown or hidden.
            Select Case _TypeSelectedTiers
                Case TypeTiersEnum.EntrepriseAgricole
                    txtEnteteNumero.Enabled = False
                    txtEnteteNumero.Visible = True
                    lblEnteteNumero.Visible = False
                    txtNumTiers.Enabled = _PropNumTiersEnabled
                Case TypeTiersEnum.Cheptel, TypeTiersEnum.Fournises
                    txtEnteteNumero.Enabled = False
                    txtEnteteNumero.Visible = True
                    lblEnteteNumero.Visible = False
                    txtNumTiers.Enabled = _PropNumTiersEnabled
                Case TypeTiersEnum.None
                    txtEnteteNumero.Enabled = False
                    txtEnteteNumero.Visible = False
                    lblEnteteNumero.Visible = True
                    txtNumTiers.Enabled = False
                Case Else
                    txtEnteteNumero.Enabled = False
                    txtEnteteNumero.Visible = False
                    lblEnteteNumero.Visible = True
                    txtNumTiers.Enabled = False
            End Select
            MajButton() ' Lancement d'une fonction pour verifier les boutons présents
        End Sub

        ''' <summary>
        ''' méthode annexe permettant de mettre en disable ou en enable le DropButton linker avec plusieurs tiers possible
        ''' </summary>
        Private Sub MajButton() 'on passe le bouton en disable pour le passer en visible si un tiers peut changer
            ' The drop button is enabled only at runtime, with more than one possible type, and
            ' when a box is enabled or the type is None. With NumTiersEnabled False and a type
            ' selected, it stays disabled.
            dbbChoixTypeTiers.Enabled = _PossibleTiersList IsNot Nothing AndAlso _PossibleTiersList.Count > 1 AndAlso
                                        Not IsDesignerHosted AndAlso (txtEnteteNumero.Enabled Or txtNumTiers.Enabled Or _TypeSelectedTiers = TypeTiersEnum.None)
        End Sub

        ''' <summary>
        ''' méthode annexe permettant de gérer le type de tiers possible
        ''' </summary>
        Private Sub MajAllowedTiers()
            ' The list is rebuilt on every call and left empty in the designer.
            _PossibleTiersList = New List(Of TypeTiersEnum)
            If IsDesignerHosted Then Exit Sub 'Si on est dans le design
            Select Case _AllowedTiers
                Case TiersFilterMode.Cheptel : _PossibleTiersList.Add(TypeTiersEnum.Cheptel)
                Case TiersFilterMode.EntrepriseAgricole : _PossibleTiersList.Add(TypeTiersEnum.EntrepriseAgricole)
                ' Individus and All produce the same list.
                Case TiersFilterMode.Individus : _PossibleTiersList.Add(TypeTiersEnum.Cheptel)
                    _PossibleTiersList.Add(TypeTiersEnum.EntrepriseAgricole)
                Case TiersFilterMode.All
                    _PossibleTiersList.Add(TypeTiersEnum.Cheptel)
                    _PossibleTiersList.Add(TypeTiersEnum.EntrepriseAgricole)
                ' An empty list leads to type None through the branch below.
                Case TiersFilterMode.None
                    'rien ŕ faire
            End Select
            'Menu Contextuel
            cmnuChoixCheptel.Visible = _PossibleTiersList.Contains(TypeTiersEnum.Cheptel)
            cmnuChoixEntrepriseAgricole.Visible = _PossibleTiersList.Contains(TypeTiersEnum.EntrepriseAgricole)
            ' When the current type is no longer allowed, Reset clears the number and drops any
            ' loaded tiers. It then tries the user's default type, then the first allowed type,
            ' then None.
            If Not _PossibleTiersList.Contains(_TypeSelectedTiers) Then ' On vérifie si le type de tiers actuel est toujours d'actualité
                Reset()
                If _User IsNot Nothing AndAlso _PossibleTiersList.Contains(_User.DefaultTiersType) Then ' On tente de le passer au type par défaut de l'utilisateur
                    SelectTypeTiers(_User.DefaultTiersType)
                ElseIf _PossibleTiersList.Count > 0 Then
                    SelectTypeTiers(_PossibleTiersList(0)) ' On tente le type en élément 0
                Else
                    SelectTypeTiers(TypeTiersEnum.None) ' Aucun type possible
                End If
            Else
                ' SelectTypeTiers already calls MajControl via UpdateTextboxContent, so only the
                ' unchanged-type branch needs it here.
                MajControl() ' On ne fait qu'une maj MajControl car dans SelectTypeTiers on fait déjŕ la maj
            End If

        End Sub

        ''' <summary>
        ''' méthode permettant d'effacer le numéro de Tiers (Textbos) et le tiers si présent
        ''' </summary>
        Public Sub Reset()
            ' The identifier is Nothing only before its first assignment; otherwise the existing
            ' one is cleared.
            If _NumeroTiers Is Nothing Then
                _NumeroTiers = New IdentifiantTiers(_TypeSelectedTiers)
            Else
                _NumeroTiers.Clear()
            End If
            UpdateTextboxContent()
            ResetTiers()
        End Sub

        ''' <summary>
        ''' méthode permettant d'effacer le stockage du tiers 
        ''' </summary>
        Private Sub ResetTiers()
            ' TiersErased is raised only if a tiers was loaded. Its arguments carry that tiers'
            ' number, read before the field is cleared.
            If _Tiers IsNot Nothing Then
                Dim e As New TiersEventArgs(_Tiers.NumeroTiers)
                _Tiers = Nothing
                OnTiersErased(e)
            End If
            UpdateTextboxContent()
            ' Focus moves to the number box on every call, including from Reset.
            txtNumTiers.Focus()
        End Sub

        ''' <summary>
        ''' méthode publique permettant de lancer un chargement du tiers 
        ''' </summary>
        Public Sub LoadTiers()
            LoadTiers(_NumeroTiers)
        End Sub

        ''' <summary>
        ''' méthode privée lançant le chargement du tiers. Event lancé avant chargement
        ''' </summary>
        ''' <param name="numero">IdentifiantTiers utilisé pour le chargement</param>
        Private Sub LoadTiers(numero As IdentifiantTiers)
            If IsDesignerHosted Then Exit Sub 'Si on est dans le design
            ' No load happens in the designer, for a missing or invalid number, during
            ' construction, or while another load is running. This makes reentrant calls from
            ' event handlers no-ops.
            If numero Is Nothing OrElse Not numero.IsValid OrElse
               _LockLoadTiers OrElse _TiersLoading Then Exit Sub

            _TiersLoading = True ' On verrouille le tiers en cours de chargement
            Try
                OnTiersLoading(New TiersEventArgs(numero)) ' On signale le début du chargement
                ' The loader is resolved on each load; GetRequiredService throws when ITiersLoader is
                ' not registered.
                Dim tiersCharge As Tiers = Services.GetRequiredService(Of ITiersLoader)().LoadTiers(numero)
                ' A Nothing result counts as not found. TiersNotFound is raised before ResetTiers, so
                ' its handlers still see any previously loaded tiers in Tiers. ResetTiers then raises
                ' TiersErased for it.
                If tiersCharge IsNot Nothing Then ' Si j'ai trouvé un tier dans l'application 
                    ' The field is set before TiersLoaded is raised, so handlers can read Tiers.
                    _Tiers = tiersCharge
                    OnTiersLoaded(New TiersEventArgs(numero)) ' On signale que le chargement est réussi
                Else 'Si pas de tiers
                    OnTiersNotFound(New TiersEventArgs(numero))
                    ResetTiers()
                End If
            Finally
                ' The lock is released even when the loader throws, so later loads still run.
                _TiersLoading = False
            End Try
        End Sub

        ''' <summary>
        ''' Setting Checked inside the loop raises these events again; the processing flag turns
        ''' those nested calls into no-ops.
        ''' </summary>
        Private Sub ContextMenu_CheckedChanged(sender As Object, e As EventArgs) Handles cmnuChoixCheptel.CheckedChanged, cmnuChoixEntrepriseAgricole.CheckStateChanged
            If IsDesignerHosted Then Exit Sub 'Si on est dans le design
            If _ItemCheckedProcessing Then Exit Sub
            _ItemCheckedProcessing = True

            For Each item As KryptonContextMenuItemBase In cmnuChoixItems.Items
                Dim menuItem As KryptonContextMenuItem = TryCast(item, KryptonContextMenuItem)
                If menuItem Is Nothing Then Continue For
                ' The clicked item is forced back to checked because CheckOnClick would otherwise
                ' uncheck an already checked item. The others are unchecked, so the menu behaves
                ' like a radio group.
                If menuItem Is sender Then
                    menuItem.Checked = True
                    ' The type comes from the Tag set in the constructor.
                    SelectTypeTiers(CType(menuItem.Tag, TypeTiersEnum))
                Else
                    menuItem.Checked = False
                End If
            Next

            _ItemCheckedProcessing = False

        End Sub

    End Class
End Namespace
#Enable Warning IDE0044 ' Ajouter un modificateur readonly
