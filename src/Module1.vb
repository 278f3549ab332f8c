''' <summary>
''' Holds the shared KEY string, which the activation form sets to the machine code.
''' </summary>
Module Module1

    Public KEY As String
End Module
