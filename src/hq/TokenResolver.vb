Namespace hq
''' <summary>
''' The obfuscator's token resolver: the type handle of the type that a metadata token of this
''' assembly names.
''' </summary>
Friend NotInheritable Class TokenResolver
    Friend Shared Function aghs(ByVal token As Integer) As System.RuntimeTypeHandle
        Return GetType(TokenResolver).Module.ResolveType(token).TypeHandle
    End Function
End Class
End Namespace
