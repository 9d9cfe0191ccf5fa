' Stand-in for DevExpress: namespace root.
Namespace DevExpress.Utils
End Namespace
