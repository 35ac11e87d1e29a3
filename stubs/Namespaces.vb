' Stand-in for the type libraries stdole and mshflexgridlib, which some files import but use nothing from:
' the namespaces only need to exist.
Namespace Global.stdole
    Friend Class NamespacePlaceholder
    End Class
End Namespace
Namespace Global.mshflexgridlib
    Friend Class NamespacePlaceholder
    End Class
End Namespace
