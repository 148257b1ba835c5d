' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: the rich text
' editor on RichTextBox, and the repository items of its ribbon editors.
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraRichEdit

    Public Class RichEditAppearance
        Public ReadOnly Property Text As New AppearanceObject
    End Class

    Public Class RichEditControl
        Inherits RichTextBox
        Public Event EmptyDocumentCreated As EventHandler

        ' Appearance.Text.Font is the font of the text.
        Public Sub New()
            AddHandler Appearance.Text.Changed, Sub(s, e) If Appearance.Text.Font IsNot Nothing Then Font = Appearance.Text.Font
        End Sub

        Public ReadOnly Property Appearance As New RichEditAppearance

        ' Text that is not RTF is taken as plain text. Mono's RichTextBox reads the closing paragraph mark
        ' of RTF as one more line (that it writes again), so that mark is dropped before reading.
        Public Property RtfText As String
            Get
                Return Rtf
            End Get
            Set(value As String)
                If value Is Nothing OrElse Not value.StartsWith("{\rtf") Then
                    Text = value
                ElseIf OnMono Then
                    Rtf = Regex.Replace(value, "\\par\s*}\s*$", "}")
                Else
                    Rtf = value
                End If
            End Set
        End Property

        Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

        Public Sub CreateNewDocument()
            Clear()
            RaiseEvent EmptyDocumentCreated(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Design

    Public Class RepositoryItemRichEditFontSizeEdit
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemRichEditStyleEdit
        Inherits RepositoryItemComboBox
    End Class

End Namespace
