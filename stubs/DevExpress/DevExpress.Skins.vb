' Stand-in for DevExpress.Skins (DevExpress skin manager): form skins are only recorded as enabled.
Namespace DevExpress.Skins

    Public NotInheritable Class SkinManager
        Private Sub New()
        End Sub

        Public Shared Property FormSkinsEnabled As Boolean

        Public Shared Sub EnableFormSkins()
            FormSkinsEnabled = True
        End Sub
    End Class

End Namespace
