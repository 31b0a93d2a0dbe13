''' <summary>
''' Maps the program's numeric language codes to English display names, short tags, .NET culture
''' names, and to the font face and Windows charset the user interface should use for that language.
''' Setting CurrentLangNumber is the only step that changes state: one Select picks the font and
''' charset, the choice is logged, and CurrentFont and CurrentCharSet just read that result back.
''' Until a number is set, the number and charset stay 0 and the font is Arial, seeded by the
''' constructor. The three name lookups are stateless and ignore the current language. They differ
''' on unknown numbers: GetLangName yields Nothing, while GetShortLangName and GetCultureName fall
''' back to English forms.
''' </summary>
Friend Class clsLanguage
	
	Private m_cLanguages As New Collection
	''' <summary>
	''' GDI charset chosen by the CurrentLangNumber setter; it stays 0, the same value as
	''' ANSI_CHARSET, until that setter first runs.
	''' </summary>
	Private m_lCurrentCharSet As Integer
	''' <summary>
	''' Holds the last value given to CurrentLangNumber without any check, so numbers outside the
	''' LANG_ constants are kept too; its default of 0 matches LANG_UNDEFINED.
	''' </summary>
	Private m_lLangNumber As Integer
	''' <summary>
	''' Font face paired with the charset; the constructor seeds it with FONT_DEFAULT, so
	''' CurrentFont returns Arial before any language is set.
	''' </summary>
	Private m_sCurrentFont As String
	
	Private Const FONT_DEFAULT As String = "Arial"
	''' <summary>
	''' FONT_THAI is also handed to Russian and Bulgarian in the setter, so changing this value
	''' changes the face for those languages as well.
	''' </summary>
	Private Const FONT_THAI As String = "MS Sans Serif"
	Private Const FONT_CHINESE As String = "SimHei"
	Private Const FONT_HEBREW As String = "MS Serif"
	Private Const FONT_ARABIC As String = "Arabic Transparent"
	
	' Language numbers, as the registry's language list and clsTranslation.GetShortLangName number them.
	Private Const LANG_UNDEFINED As Short = 0
	Private Const LANG_ENGLISH As Short = 1
	Private Const LANG_GERMAN As Short = 2
	Private Const LANG_FRENCH As Short = 3
	Private Const LANG_ITALIAN As Short = 4
	Private Const LANG_SPANISH As Short = 5
	Private Const LANG_SWEDISH As Short = 6
	Private Const LANG_FINNISH As Short = 7
	''' <summary>
	''' The numbering has gaps (8 to 10, 31 to 39, 62 to 69); a number in a gap gets no name from
	''' GetLangName and gets the English fallbacks from the other two lookups.
	''' </summary>
	Private Const LANG_DUTCH As Short = 11
	Private Const LANG_PORTUGUESE As Short = 12
	Private Const LANG_LATIN As Short = 13
	Private Const LANG_RUSSIAN As Short = 14
	Private Const LANG_CHINESE_SIMPLIFIED As Short = 15
	Private Const LANG_KOREAN As Short = 16
	Private Const LANG_HINDI As Short = 17
	Private Const LANG_JAPANESE As Short = 18
	Private Const LANG_ARABIC As Short = 19
	Private Const LANG_DANISH As Short = 20
	Private Const LANG_BULGARIAN As Short = 21
	Private Const LANG_CATALAN As Short = 22
	Private Const LANG_CZECH As Short = 23
	Private Const LANG_GREEK As Short = 24
	Private Const LANG_HEBREW As Short = 25
	Private Const LANG_POLISH As Short = 26
	Private Const LANG_RHAETO_ROMANIC As Short = 27
	Private Const LANG_ROMANIAN As Short = 28
	Private Const LANG_NORWEGIAN As Short = 29
	Private Const LANG_ICELANDIC As Short = 30
	Private Const LANG_AFRIKAANS As Short = 40
	Private Const LANG_ALBANIAN As Short = 41
	Private Const LANG_BASQUE As Short = 42
	Private Const LANG_BELARUSIAN As Short = 43
	Private Const LANG_BRAZILIAN As Short = 44
	Private Const LANG_BRAZILIAN_PORTUGUESE As Short = 45
	Private Const LANG_CHINESE_TRADITIONAL As Short = 46
	Private Const LANG_CROATIAN As Short = 47
	Private Const LANG_ESTONIAN As Short = 48
	Private Const LANG_FAEROESE As Short = 49
	Private Const LANG_FARSI As Short = 50
	Private Const LANG_HUNGARIAN As Short = 51
	Private Const LANG_INDONESIAN As Short = 52
	Private Const LANG_LATVIAN As Short = 53
	Private Const LANG_LITHUANIAN As Short = 54
	Private Const LANG_SERBIAN As Short = 55
	Private Const LANG_SLOVAK As Short = 56
	Private Const LANG_SLOVENIAN As Short = 57
	Private Const LANG_THAI As Short = 58
	Private Const LANG_TURKISH As Short = 59
	Private Const LANG_UKRAINIAN As Short = 60
	Private Const LANG_VIETNAMESE As Short = 61
	Private Const LANG_EN_US As Short = 70
	
	Private Declare Function GetTextCharset Lib "gdi32" (ByVal hdc As Integer) As Integer
	
	''' <summary>
	''' These values are the Windows GDI charset identifiers, and CurrentCharSet returns one of
	''' them.
	''' </summary>
	Private Const ANSI_CHARSET As Short = 0
	Private Const DEFAULT_CHARSET As Short = 1
	Private Const SYMBOL_CHARSET As Short = 2
	Private Const HEBREW_CHARSET As Short = 177
	Private Const ARABIC_CHARSET As Short = 178
	Private Const THAI_CHARSET As Short = 222
	Private Const RUSS_CHARSET As Short = 204
	Private Const SHIFTJIS_CHARSET As Short = 128
	Private Const HANGEUL_CHARSET As Short = 129
	Private Const CHINESESIMP_CHARSET As Short = 134
	Private Const CHINESEBIG5_CHARSET As Short = 136
	Private Const OEM_CHARSET As Short = 255
	
	''' <summary>
	''' Read-only; it changes only as a side effect of setting CurrentLangNumber, so read it after
	''' that assignment.
	''' </summary>
	Public ReadOnly Property CurrentCharSet() As Integer
		Get
			CurrentCharSet = m_lCurrentCharSet
		End Get
	End Property
	
	Public ReadOnly Property CurrentFont() As String
		Get
			CurrentFont = m_sCurrentFont
		End Get
	End Property
	
	''' <summary>
	''' Assigning a number is what switches the font and charset; the getter just returns the stored
	''' number.
	''' </summary>
	Public Property CurrentLangNumber() As Integer
		Get
			CurrentLangNumber = m_lLangNumber
		End Get
		Set(ByVal Value As Integer)
			
			Dim ua As Integer
			' The raw value is kept even when it matches no case, so the getter returns it
			' unchanged while the font and charset drop to the defaults.
			m_lLangNumber = Value
			
			Select Case m_lLangNumber
				' Japanese keeps the default Arial face and changes only the charset, to Shift-JIS
				' (128).
				Case LANG_JAPANESE
					m_lCurrentCharSet = SHIFTJIS_CHARSET
					m_sCurrentFont = FONT_DEFAULT
					
				Case LANG_THAI
					m_sCurrentFont = FONT_THAI
					m_lCurrentCharSet = THAI_CHARSET
					
				' Russian and Bulgarian share the Cyrillic charset (204) and the FONT_THAI face,
				' MS Sans Serif.
				Case LANG_RUSSIAN
					m_sCurrentFont = FONT_THAI
					m_lCurrentCharSet = RUSS_CHARSET
					
				Case LANG_HEBREW
					m_sCurrentFont = FONT_HEBREW
					m_lCurrentCharSet = HEBREW_CHARSET
					
				Case LANG_ARABIC
					m_sCurrentFont = FONT_ARABIC
					m_lCurrentCharSet = ARABIC_CHARSET
					
				Case LANG_BULGARIAN
					m_sCurrentFont = FONT_THAI
					m_lCurrentCharSet = RUSS_CHARSET
					
				' Both Chinese forms use SimHei, and only the charset tells them apart: 134 for
				' simplified, 136 for Big5 traditional.
				Case LANG_CHINESE_SIMPLIFIED
					m_sCurrentFont = FONT_CHINESE
					m_lCurrentCharSet = CHINESESIMP_CHARSET
					
				Case LANG_CHINESE_TRADITIONAL
					m_sCurrentFont = FONT_CHINESE
					m_lCurrentCharSet = CHINESEBIG5_CHARSET
				' Both the font and the charset are reset here, so a language without its own
				' charset goes back to ANSI_CHARSET.
				Case Else
					' For example, setting 16 (Korean) or 24 (Greek) lands here and gives Arial
					' with charset 0.
					m_sCurrentFont = FONT_DEFAULT
					m_lCurrentCharSet = ANSI_CHARSET
			End Select
			
			' The log is written after the Select, so it shows the final font and charset.
			APPLOG.WriteLine("Current language Number: " & m_lLangNumber)
			' All three lines are written on every assignment, including a repeat of the current
			' number, since nothing compares the old value with the new one.
			APPLOG.WriteLine("Current language Charset: " & m_lCurrentCharSet)
			APPLOG.WriteLine("Current language Font: " & m_sCurrentFont)
		End Set
	End Property
	
	''' <summary>
	''' Returns the English display name. With no Case Else, a number not in the list, such as 8,
	''' returns Nothing. lLangNumber is ByRef but is only read.
	''' </summary>
	Public Function GetLangName(ByRef lLangNumber As Integer) As String
		Select Case lLangNumber
			' Here 0 gets the name Undefined, while GetShortLangName and GetCultureName treat 0
			' like English.
			Case LANG_UNDEFINED : GetLangName = "Undefined"
			Case LANG_ENGLISH : GetLangName = "English"
			Case LANG_GERMAN : GetLangName = "German"
			Case LANG_FRENCH : GetLangName = "French"
			Case LANG_ITALIAN : GetLangName = "Italian"
			Case LANG_SPANISH : GetLangName = "Spanish"
			Case LANG_SWEDISH : GetLangName = "Swedish"
			Case LANG_FINNISH : GetLangName = "Finnish"
			Case LANG_DUTCH : GetLangName = "Dutch"
			Case LANG_PORTUGUESE : GetLangName = "Portuguese"
			Case LANG_LATIN : GetLangName = "Latin"
			Case LANG_RUSSIAN : GetLangName = "Russian"
			Case LANG_CHINESE_SIMPLIFIED : GetLangName = "Chinese simplified"
			Case LANG_KOREAN : GetLangName = "Korean"
			Case LANG_HINDI : GetLangName = "Hindi"
			Case LANG_JAPANESE : GetLangName = "Japanese"
			Case LANG_ARABIC : GetLangName = "Arabic"
			Case LANG_DANISH : GetLangName = "Danish"
			Case LANG_BULGARIAN : GetLangName = "Bulgarian"
			Case LANG_CATALAN : GetLangName = "Catalan"
			Case LANG_CZECH : GetLangName = "Czech"
			Case LANG_GREEK : GetLangName = "Greek"
			Case LANG_HEBREW : GetLangName = "Hebrew"
			Case LANG_POLISH : GetLangName = "Polish"
			Case LANG_RHAETO_ROMANIC : GetLangName = "Rhaeto Romanic"
			Case LANG_ROMANIAN : GetLangName = "Romanian"
			Case LANG_NORWEGIAN : GetLangName = "Norwegian"
			Case LANG_ICELANDIC : GetLangName = "Icelandic"
			
			Case LANG_AFRIKAANS : GetLangName = "Afrikaans"
			Case LANG_ALBANIAN : GetLangName = "Albanian"
			Case LANG_BASQUE : GetLangName = "Basque"
			Case LANG_BELARUSIAN : GetLangName = "Belarusian"
			Case LANG_BRAZILIAN : GetLangName = "Brazilian"
			Case LANG_BRAZILIAN_PORTUGUESE : GetLangName = "Brazilian Portuguese"
			Case LANG_CHINESE_TRADITIONAL : GetLangName = "Chinese traditional"
			Case LANG_CROATIAN : GetLangName = "Croatian"
			Case LANG_ESTONIAN : GetLangName = "Estonian"
			Case LANG_FAEROESE : GetLangName = "Faeroese"
			Case LANG_FARSI : GetLangName = "Farsi"
			Case LANG_HUNGARIAN : GetLangName = "Hungarian"
			Case LANG_INDONESIAN : GetLangName = "Indonesian"
			Case LANG_LATVIAN : GetLangName = "Latvian"
			Case LANG_LITHUANIAN : GetLangName = "Lithuanian"
			Case LANG_SERBIAN : GetLangName = "Serbian"
			Case LANG_SLOVAK : GetLangName = "Slovak"
			Case LANG_SLOVENIAN : GetLangName = "Slovenian"
			Case LANG_THAI : GetLangName = "Thai"
			Case LANG_TURKISH : GetLangName = "Turkish"
			Case LANG_UKRAINIAN : GetLangName = "Ukrainian"
			Case LANG_VIETNAMESE : GetLangName = "Vietnamese"
			Case LANG_EN_US : GetLangName = "American English"
		End Select
	End Function
	
	''' <summary>
	''' Returns short tags of uneven length, for example Eng, Dutch and ChinaSimp. Any unlisted
	''' number, including 0, falls back to Eng, so the result does not tell English apart from an
	''' unknown number.
	''' </summary>
	Public Function GetShortLangName(ByRef lLangNumber As Integer) As String
		Select Case lLangNumber
			Case LANG_ENGLISH : GetShortLangName = "Eng"
			Case LANG_GERMAN : GetShortLangName = "Ger"
			Case LANG_FRENCH : GetShortLangName = "Fre"
			Case LANG_ITALIAN : GetShortLangName = "Ita"
			Case LANG_SPANISH : GetShortLangName = "Spa"
			Case LANG_SWEDISH : GetShortLangName = "Swe"
			Case LANG_FINNISH : GetShortLangName = "Fin"
			Case LANG_DUTCH : GetShortLangName = "Dutch"
			Case LANG_PORTUGUESE : GetShortLangName = "Port"
			Case LANG_LATIN : GetShortLangName = "Lat"
			Case LANG_RUSSIAN : GetShortLangName = "Rus"
			Case LANG_CHINESE_SIMPLIFIED : GetShortLangName = "ChinaSimp"
			Case LANG_KOREAN : GetShortLangName = "Kor"
			Case LANG_HINDI : GetShortLangName = "Hindi"
			Case LANG_JAPANESE : GetShortLangName = "Jap"
			Case LANG_ARABIC : GetShortLangName = "Arab"
			Case LANG_DANISH : GetShortLangName = "Dan"
			Case LANG_BULGARIAN : GetShortLangName = "Bul"
			Case LANG_CATALAN : GetShortLangName = "Cat"
			Case LANG_CZECH : GetShortLangName = "Czech"
			Case LANG_GREEK : GetShortLangName = "Greek"
			Case LANG_HEBREW : GetShortLangName = "Heb"
			Case LANG_POLISH : GetShortLangName = "Pol"
			Case LANG_RHAETO_ROMANIC : GetShortLangName = "RhaeRom"
			Case LANG_ROMANIAN : GetShortLangName = "Rom"
			Case LANG_NORWEGIAN : GetShortLangName = "Nor"
			Case LANG_ICELANDIC : GetShortLangName = "Ice"
			
			Case LANG_AFRIKAANS : GetShortLangName = "Afr"
			Case LANG_ALBANIAN : GetShortLangName = "Alb"
			Case LANG_BASQUE : GetShortLangName = "Basque"
			Case LANG_BELARUSIAN : GetShortLangName = "Belarus"
			Case LANG_BRAZILIAN : GetShortLangName = "Brazil"
			Case LANG_BRAZILIAN_PORTUGUESE : GetShortLangName = "BrazPort"
			Case LANG_CHINESE_TRADITIONAL : GetShortLangName = "ChinaTrad"
			Case LANG_CROATIAN : GetShortLangName = "Cro"
			Case LANG_ESTONIAN : GetShortLangName = "Est"
			Case LANG_FAEROESE : GetShortLangName = "Fae"
			Case LANG_FARSI : GetShortLangName = "Farsi"
			Case LANG_HUNGARIAN : GetShortLangName = "Hun"
			Case LANG_INDONESIAN : GetShortLangName = "Ind"
			Case LANG_LATVIAN : GetShortLangName = "Latv"
			Case LANG_LITHUANIAN : GetShortLangName = "Lit"
			Case LANG_SERBIAN : GetShortLangName = "Serb"
			Case LANG_SLOVAK : GetShortLangName = "Slo"
			Case LANG_SLOVENIAN : GetShortLangName = "Sloven"
			Case LANG_THAI : GetShortLangName = "Thai"
			Case LANG_TURKISH : GetShortLangName = "Tur"
			Case LANG_UKRAINIAN : GetShortLangName = "Ukr"
			Case LANG_VIETNAMESE : GetShortLangName = "Viet"
			' 70 gets its own tag, EngUS, distinct from Eng for 1.
			Case LANG_EN_US : GetShortLangName = "EngUS"
			Case Else : GetShortLangName = "Eng"
		End Select
	End Function
	
	''' <summary>
	''' Maps a language number to a .NET culture name. The parameter is Object, so each Case is a
	''' late-bound comparison against the Short constants.
	''' </summary>
	Public Function GetCultureName(ByRef lLangNumber As Object) As String
		Select Case lLangNumber
			Case LANG_ENGLISH : GetCultureName = "en"
			Case LANG_GERMAN : GetCultureName = "de"
			Case LANG_FRENCH : GetCultureName = "fr"
			Case LANG_ITALIAN : GetCultureName = "it"
			Case LANG_SPANISH : GetCultureName = "es"
			Case LANG_SWEDISH : GetCultureName = "sv"
			Case LANG_FINNISH : GetCultureName = "fi"
			Case LANG_DUTCH : GetCultureName = "nl"
			Case LANG_PORTUGUESE : GetCultureName = "pt"
			' Latin has no culture of its own here and returns the English neutral name.
			Case LANG_LATIN : GetCultureName = "en"
			Case LANG_RUSSIAN : GetCultureName = "ru"
			' zh-CHS and zh-CHT are the older .NET neutral culture names for simplified and
			' traditional Chinese.
			Case LANG_CHINESE_SIMPLIFIED : GetCultureName = "zh-CHS"
			Case LANG_KOREAN : GetCultureName = "ko"
			Case LANG_HINDI : GetCultureName = "hi"
			Case LANG_JAPANESE : GetCultureName = "ja"
			Case LANG_ARABIC : GetCultureName = "ar"
			Case LANG_DANISH : GetCultureName = "da"
			Case LANG_BULGARIAN : GetCultureName = "bg"
			Case LANG_CATALAN : GetCultureName = "ca"
			Case LANG_CZECH : GetCultureName = "cs"
			Case LANG_GREEK : GetCultureName = "el"
			Case LANG_HEBREW : GetCultureName = "he"
			Case LANG_POLISH : GetCultureName = "pl"
			' Rhaeto Romanic returns the specific Romanian culture ro-RO, while Romanian itself
			' returns the neutral ro.
			Case LANG_RHAETO_ROMANIC : GetCultureName = "ro-RO"
			Case LANG_ROMANIAN : GetCultureName = "ro"
			Case LANG_NORWEGIAN : GetCultureName = "no"
			Case LANG_ICELANDIC : GetCultureName = "is"
			
			Case LANG_AFRIKAANS : GetCultureName = "af"
			Case LANG_ALBANIAN : GetCultureName = "sq"
			Case LANG_BASQUE : GetCultureName = "eu"
			Case LANG_BELARUSIAN : GetCultureName = "be"
			' Brazilian (44) and Brazilian Portuguese (45) both give pt-BR, so this lookup cannot
			' tell them apart.
			Case LANG_BRAZILIAN : GetCultureName = "pt-BR"
			Case LANG_BRAZILIAN_PORTUGUESE : GetCultureName = "pt-BR"
			Case LANG_CHINESE_TRADITIONAL : GetCultureName = "zh-CHT"
			Case LANG_CROATIAN : GetCultureName = "hr"
			Case LANG_ESTONIAN : GetCultureName = "et"
			Case LANG_FAEROESE : GetCultureName = "fo"
			Case LANG_FARSI : GetCultureName = "fa"
			Case LANG_HUNGARIAN : GetCultureName = "hu"
			Case LANG_INDONESIAN : GetCultureName = "id"
			Case LANG_LATVIAN : GetCultureName = "lv"
			Case LANG_LITHUANIAN : GetCultureName = "lt"
			Case LANG_SERBIAN : GetCultureName = "sr"
			Case LANG_SLOVAK : GetCultureName = "sk"
			Case LANG_SLOVENIAN : GetCultureName = "sl"
			Case LANG_THAI : GetCultureName = "th"
			Case LANG_TURKISH : GetCultureName = "tr"
			Case LANG_UKRAINIAN : GetCultureName = "uk"
			Case LANG_VIETNAMESE : GetCultureName = "vi"
			Case LANG_EN_US : GetCultureName = "en-US"
			
			' Unlisted numbers, including 0 and the gap values, get en; for example, 8 returns the
			' same en as 1.
			Case Else : GetCultureName = "en"
		End Select
	End Function
	
	''' <summary>
	''' Only the font is seeded. The number and charset keep their 0 defaults, so CurrentLangNumber
	''' reads LANG_UNDEFINED and CurrentCharSet reads 0 until a language is set.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		
		m_sCurrentFont = FONT_DEFAULT
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		' Runs the initialiser so that CurrentFont starts as Arial.
		Class_Initialize_Renamed()
	End Sub
End Class
