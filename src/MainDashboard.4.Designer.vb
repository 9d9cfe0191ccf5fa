Partial Class MainDashboard
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
