Namespace App.Support

    ''' <summary>
    ''' Maps the names that fill the translator's language combo boxes to the codes that go into the
    ''' translation address, and keeps no state.
    ''' </summary>
    Public Module Translator

        ''' <summary>
        ''' Gives the code that the translation address takes in sl and tl for a language name of
        ''' the translator's combo boxes, or an empty string for a name that they do not hold.
        ''' </summary>
        Public Function LanguageEnumToIdentifier(ByVal name As String) As String
            ' Strings are compared under the project's Option Compare setting, binary by default,
            ' so a name must match exactly, case and accents included: "english" falls to Case
            ' Else, and Nothing compares equal to an empty string and also gets an empty string
            ' back.
            Select Case name
                ' The 52 names give 52 distinct codes; the languages test counts them through a
                ' HashSet, so two names sharing a code, or a name returning an empty string, fails
                ' it.
                Case "Afrikaans" : Return "af"
                Case "Albanian" : Return "sq"
                Case "Arabic" : Return "ar"
                Case "Belarusian" : Return "be"
                Case "Bulgarian" : Return "bg"
                Case "Catalan" : Return "ca"
                ' Only the two Chinese entries carry a region part in their code, and the test
                ' checks both.
                Case "Chinese Simplified" : Return "zh-CN"
                Case "Chinese Traditional" : Return "zh-TW"
                Case "Croatian" : Return "hr"
                Case "Czech" : Return "cs"
                Case "Danish" : Return "da"
                Case "Dutch" : Return "nl"
                Case "English" : Return "en"
                Case "Estonian" : Return "et"
                Case "Filipino" : Return "tl"
                Case "Finnish" : Return "fi"
                Case "French" : Return "fr"
                Case "Galician" : Return "gl"
                Case "German" : Return "de"
                Case "Greek" : Return "el"
                Case "Haitian Creole" : Return "ht"
                Case "Hebrew" : Return "iw"
                Case "Hindi" : Return "hi"
                Case "Hungarian" : Return "hu"
                Case "Icelandic" : Return "is"
                Case "Indonesian" : Return "id"
                Case "Irish" : Return "ga"
                Case "Italian" : Return "it"
                Case "Japanese" : Return "ja"
                Case "Korean" : Return "ko"
                Case "Latvian" : Return "lv"
                Case "Lithuanian" : Return "lt"
                Case "Macedonian" : Return "mk"
                Case "Malay" : Return "ms"
                Case "Maltese" : Return "mt"
                Case "Norwegian" : Return "no"
                Case "Persian" : Return "fa"
                Case "Polish" : Return "pl"
                Case "Portuguese" : Return "pt"
                Case "Romanian" : Return "ro"
                Case "Russian" : Return "ru"
                Case "Serbian" : Return "sr"
                Case "Slovak" : Return "sk"
                Case "Slovenian" : Return "sl"
                Case "Spanish" : Return "es"
                Case "Swahili" : Return "sw"
                Case "Swedish" : Return "sv"
                Case "Thai" : Return "th"
                ' The one name written in its own language; the combo box holds exactly this
                ' spelling, with its ç.
                Case "Türkçe" : Return "tr"
                Case "Ukrainian" : Return "uk"
                Case "Vietnamese" : Return "vi"
                Case "Welsh" : Return "cy"
                ' A combo item with no Case here gives an empty string, so each name added to the
                ' boxes needs its line here too.
                Case Else : Return String.Empty
            End Select
        End Function

    End Module

End Namespace
