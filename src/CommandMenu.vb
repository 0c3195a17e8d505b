''' <summary>
''' Declares an assembly-internal window type derived from the Windows Forms Form class.
''' </summary>
Friend Class CommandMenu
    Inherits System.Windows.Forms.Form

End Class
