' Defines WizardLayouts, with Interior and Exterior explicitly numbered 0 and 1.
#Region " Imports "

Imports System.Runtime.InteropServices.Marshal
Imports MelleRen.UI.Controls

#End Region

Friend Module WizardCode

	Public Enum WizardLayouts
		Interior = 0
		Exterior = 1
	End Enum

End Module
