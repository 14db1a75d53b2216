Namespace OOCConfig

    ''' <summary>
    ''' Module members are usable without qualification anywhere in this namespace.
    ''' </summary>
    Module M_Declarations
        'Die KeyPrefix Konstante ist ein fester Prefix für alle ConfigKeypairs
        Public Const KeyPrefix = "TORTERIOKey_"
    End Module
End Namespace
