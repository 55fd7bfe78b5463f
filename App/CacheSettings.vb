''' <summary>
''' Exposes one program-wide integer that any code can read or overwrite.
''' </summary>
Module CacheSettings
    ''' <summary>
    ''' Has no initializer, so it reads zero until some code assigns it.
    ''' </summary>
    Public DefaultCapacity As Integer
End Module
