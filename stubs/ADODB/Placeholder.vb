Public Module ADOPlaceholder
End Module
