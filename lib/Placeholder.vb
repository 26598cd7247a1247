Public Module LibPlaceholder
End Module
