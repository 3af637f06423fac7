Namespace Licensing

    ''' <summary>
    ''' Base of the licensing flag holders.
    ''' </summary>
    Friend MustInherit Class ToggleBase
    End Class

End Namespace
