' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: the spell
' checker keeps its dictionaries and mode, but has no spelling engine: Check finds nothing to correct.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Globalization

Namespace DevExpress.XtraSpellChecker

    Public Enum SpellCheckMode
        OnDemand
        AsYouType
    End Enum

    Public Class SpellCheckerDictionaryBase
        Public Property Culture As CultureInfo
        Public Property DictionaryPath As String
    End Class

    Public Class SpellCheckerCustomDictionary
        Inherits SpellCheckerDictionaryBase
    End Class

    Public Class SpellCheckerOpenOfficeDictionary
        Inherits SpellCheckerDictionaryBase
        Public Property GrammarPath As String
    End Class

    Public Class DictionaryCollection
        Inherits Collection(Of SpellCheckerDictionaryBase)
    End Class

    Public Class SpellChecker
        Inherits Component
        Public ReadOnly Property Dictionaries As New DictionaryCollection
        Public Property SpellCheckMode As SpellCheckMode

        Public Sub Check(editControl As Control)
        End Sub
    End Class

    Public Class SharedDictionaryStorage
        Inherits Component
    End Class

End Namespace
