Partial Class Form7
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button74 As Button
    Friend WithEvents Button71 As Button
    Friend WithEvents Button72 As Button
    Friend WithEvents Button73 As Button
    Friend WithEvents Button75 As Button
    Friend WithEvents TreeView37 As TreeView
    Friend WithEvents TreeView36 As TreeView
    Friend WithEvents TreeView35 As TreeView
    Friend WithEvents TreeView34 As TreeView
    Friend WithEvents TreeView33 As TreeView
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents ListBox5 As ListBox
    Friend WithEvents ListBox6 As ListBox
    Friend WithEvents Label44 As Label
End Class
