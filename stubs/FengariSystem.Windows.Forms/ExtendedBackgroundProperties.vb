' Stand-in for ExtendedBackgroundProperties and ImageLayoutStyles of the outside component
' FengariSystem.Windows.Forms, which no registry serves: only what FormEs01.Designer.vb sets.

Public Class ExtendedBackgroundProperties
    Public Property ImageLayoutStyle As ImageLayoutStyles
End Class

Public Enum ImageLayoutStyles
    None = 0
End Enum
