' Holds one project-wide string for a data path.
Option Explicit On
Option Strict On

Module modGlobals

	''' <summary>
	''' Starts as Nothing until some code assigns it.
	''' </summary>
	Public DataPath As String


End Module
