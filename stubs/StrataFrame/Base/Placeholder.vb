Namespace Placeholder
End Namespace
