Public Enum TAutoRefLevel
    ''' <summary>
    ''' Zero makes On the default value; brackets escape the keyword On.
    ''' </summary>
    [On] = 0
    Off = 1
End Enum
