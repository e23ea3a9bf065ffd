' Globals that the classes taken from 001 by link read (001's module declares them; 006's
' GalreRen_TDS did not): the same one module, under its two names.
Partial Module GalreRen_TDS
    Public strTaxYear As String
    Public blnUpdateManually As Boolean
    Public TaxProToolEnabled As Integer
    Public TracesToolEnabled As Integer
    Public TaxProUtility As TPITTDSTools.TaxProTools
End Module
