''' <summary>
''' 処理中: the window export and import show while the ZIP call blocks the main window. It does no
''' work of its own; its caller shows it, lets it paint and closes it.
''' </summary>
Public Class Form24

End Class
