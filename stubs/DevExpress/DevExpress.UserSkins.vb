' Stand-in for DevExpress.UserSkins (DevExpress bonus skins library): registering is only recorded.
Namespace DevExpress.UserSkins

    Public NotInheritable Class BonusSkins
        Private Sub New()
        End Sub

        Public Shared Property Registered As Boolean

        Public Shared Sub Register()
            Registered = True
        End Sub
    End Class

End Namespace
