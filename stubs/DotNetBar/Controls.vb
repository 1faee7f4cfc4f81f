' Stand-in for DevComponents DotNetBar (namespace DevComponents.DotNetBar.Controls): label, check
' box and text box on their Windows Forms counterparts. No reflection or theme is painted.

Namespace DevComponents.DotNetBar.Controls

    Public Class ReflectionLabel
        Inherits Label
    End Class

    Public Class CheckBoxX
        Inherits CheckBox
        ''' <summary>The value the box stands for when checked, kept as set.</summary>
        Public Property CheckValue As Object
    End Class

    Public Class TextBoxX
        Inherits TextBox
        Public ReadOnly Property Border As New ElementStyle
    End Class

End Namespace
