''' <summary>
''' Holds the process-wide current language mode, starting at E.
''' </summary>
Module modLang
	Public CurLangMode As LANG_MODE = LANG_MODE.E

	Public Enum LANG_MODE
		J
		E
	End Enum


End Module
