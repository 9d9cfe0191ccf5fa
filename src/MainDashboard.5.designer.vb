Imports DevExpress.XtraBars.Ribbon

Partial Public Class MainDashboard
    Inherits RibbonForm

End Class
