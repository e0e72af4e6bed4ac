Module basLive
    ''' <summary>
    ''' Public module fields, so any code in the project can read or change them.
    ''' </summary>
    Public demoversion As Boolean = True
    Public demoversion_key As String = "ASDFGHJKL"

End Module
