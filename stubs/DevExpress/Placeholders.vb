' Stand-in for DevExpress: LayoutControlGroup (declared by the dashboard, no member used) and one placeholder type
' for each imported DevExpress namespace from which the program names no type.

Namespace DevExpress.XtraLayout
    Public Class LayoutControlGroup
        Inherits Component
    End Class
End Namespace

Namespace DevExpress.XtraBars.Alerter
    Public Class AlertControl
        Inherits Component
    End Class
End Namespace

Namespace DevExpress.XtraPrinting
    Public Class PrintingSystem
        Inherits Component
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
    End Class
End Namespace

Namespace DevExpress.Utils.Drawing
    Public Class GraphicsCache
    End Class
End Namespace

Namespace DevExpress.Utils.Menu
    Public Class DXPopupMenu
    End Class
End Namespace
