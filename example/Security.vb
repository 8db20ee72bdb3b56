' The example's security part: the host names the application its users sign in to (the first of
' the store's applications) and opens the users' and profiles' lists.
Imports GallaTor.Config
Imports InMemoryDatabase
Imports Lordaren.Winforms.KryptonToolkit.Forms.Security
Imports Microsoft.Extensions.DependencyInjection

Namespace Example

    Partial Public NotInheritable Class Screens

        Private Shared Sub AddSecurityServices(services As IServiceCollection)
            services.AddSingleton(Of ApplicationRuntimeSettings)(Function(sp) New ApplicationRuntimeSettings(Store.Applications.FirstOrDefault()))
        End Sub

        Public Shared Function OpenGestionUsers(services As IServiceProvider) As Form
            Return New GestionUsers(services)
        End Function

        Public Shared Function OpenGestionProfils(services As IServiceProvider) As Form
            Return New GestionProfils(services)
        End Function

    End Class

End Namespace
