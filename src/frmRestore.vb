' Placeholder: filled by the issue "frmMods: layout, mod status, game-file backups, profiles and restore".
Public Class frmRestore
    Inherits System.Windows.Forms.Form

End Class
