Public Module RelPlaceholder
End Module
