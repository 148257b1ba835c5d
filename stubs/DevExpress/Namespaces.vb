' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms:
' namespaces the project only imports. Each holds an empty placeholder so that its Imports resolves.

Namespace DevExpress.Data.Utils
    ''' <summary>
    ''' The library's namespaces hold its real types, but each namespace here holds only this empty
    ''' module, so code that names a type from any of them will not compile against these stubs.
    ''' </summary>
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.Office.Utils
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.RichEdit.Export
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.Utils.Caching
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.Utils.Controls
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.Utils.Drawing
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraBars.Alerter
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraBars.Localization
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraBars.Utils
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraEditors.Mask.Design
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraEditors.ViewInfo
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraGrid.Data
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraGrid.Menu
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraGrid.Views.Card
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraRichEdit.API.Native
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraRichEdit.Model
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraScheduler.Localization
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraScheduler.Native
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraScheduler.Outlook
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraScheduler.Storage
    Friend Module Placeholder
    End Module
End Namespace

Namespace DevExpress.XtraTab.ViewInfo
    Friend Module Placeholder
    End Module
End Namespace
