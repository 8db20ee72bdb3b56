' The library's example: the host's part only. It fills the stand-in store from the sample data,
' builds the service provider the controls and forms use, and opens the screen named on its
' command line (the selectors window when none is named).
Imports System.IO
Imports GallaTor.Winforms.KryptonToolkit.Controls
Imports InMemoryDatabase
Imports Lordaren.Apps.GestIpg
Imports Lordaren.Authentication.Entities
Imports Lordaren.InterServices.Objets
Imports Lordaren.Winforms.KryptonToolkit.Controls
Imports Microsoft.Extensions.DependencyInjection

Namespace Example

    Public Module Program

        <STAThread>
        Public Sub Main(args As String())
            Store.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample-data.txt"))
            Dim services As IServiceProvider = CreateServices(Store.Users.First())
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.Run(OpenScreen(If(args.Length > 0, args(0), String.Empty), services))
        End Sub

        ''' <summary>The provider of a host whose signed-in user is given; it becomes the one controls use.</summary>
        Public Function CreateServices(user As User) As IServiceProvider
            Dim services As New ServiceCollection()
            services.AddSingleton(New GestIpgRuntimeSettings With {.User = user})
            services.AddSingleton(Of ITiersLoader, TiersLoader)()
            Screens.AddServices(services)
            Dim provider As IServiceProvider = services.BuildServiceProvider()
            KryptonUserControl.Services = provider
            Return provider
        End Function

        ''' <summary>The selectors window for no name; else the screen that Screens.Open[name] opens.</summary>
        Public Function OpenScreen(name As String, services As IServiceProvider) As Form
            If name = String.Empty Then Return New SelectorsForm()
            Dim opener = GetType(Screens).GetMethod("Open" & name)
            If opener Is Nothing Then Throw New ArgumentException("Unknown screen: " & name, NameOf(name))
            Return DirectCast(opener.Invoke(Nothing, {services}), Form)
        End Function

    End Module

    ''' <summary>The services and screens of each part of the library.</summary>
    Partial Public NotInheritable Class Screens

        Friend Shared Sub AddServices(services As IServiceCollection)
            AddSecurityServices(services)
            AddEditionServices(services)
        End Sub

        Partial Private Shared Sub AddSecurityServices(services As IServiceCollection)
        End Sub

        Partial Private Shared Sub AddEditionServices(services As IServiceCollection)
        End Sub

    End Class

    ''' <summary>The five selectors, wired as a caller would.</summary>
    Public Class SelectorsForm
        Inherits Form

        Public ReadOnly Tiers As New TiersSelector()
        Public ReadOnly ExtendedTiers As New ExtendedTiersSelector()
        Public ReadOnly Organisme As New OrganismeSelector() With {.LoadMode = CtlOrganismeLoadMode.UtiliserContexteSecurite}
        Public ReadOnly Departement As New DepartementSelector()
        Public ReadOnly Detenteur As New TiersDetenteurSelector() With {.DisplayMode = CtlDetenteurDisplayMode.NumeroNomDate, .Width = 400}

        Public Sub New()
            Text = "Sélecteurs"
            ClientSize = New Size(760, 360)
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
            panel.Controls.AddRange(New Control() {Tiers, Detenteur, Organisme, Departement, ExtendedTiers})
            Controls.Add(panel)
            Departement.InitializeFromOrganisme(Organisme.Organisme)
            AddHandler Organisme.OrganismeChanged, Sub() Departement.InitializeFromOrganisme(Organisme.Organisme)
            AddHandler Tiers.TiersLoaded, Sub() Detenteur.BaseTiers = Tiers.Tiers
        End Sub

    End Class

End Namespace
