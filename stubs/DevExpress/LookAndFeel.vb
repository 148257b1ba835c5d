' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' look-and-feel and skin settings, kept as plain values (the stand-in draws no skins).
Imports DevExpress.XtraBars

Namespace DevExpress.LookAndFeel

    Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
        Public Property SkinName As String = ""
        Public Property ParentLookAndFeel As UserLookAndFeel
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

End Namespace

Namespace DevExpress.UserSkins

    Public NotInheritable Class BonusSkins
        Public Shared Sub Register()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Helpers

    Public NotInheritable Class SkinHelper
        Public Shared Sub InitSkinGallery(gallery As RibbonGalleryBarItem, useDefaultCustomSkins As Boolean)
        End Sub

        Public Shared Sub InitSkinPopupMenu(menu As PopupMenu)
        End Sub
    End Class

End Namespace
