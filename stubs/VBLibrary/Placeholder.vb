Public Module VB6Placeholder
End Module
