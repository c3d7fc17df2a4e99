''' <summary>
''' Shared flags and key for the forms; Tests resets licence and strt by reflection.
''' </summary>
Module Globals
    Public licence As Boolean
    Public strt As Boolean
    Public key As String
End Module
