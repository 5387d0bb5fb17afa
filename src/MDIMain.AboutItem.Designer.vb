Partial Class MDIMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents iAbout As DevExpress.XtraBars.BarButtonItem
End Class
