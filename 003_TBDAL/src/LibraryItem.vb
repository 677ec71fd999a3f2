''' <summary>
''' An entry of SiteLibraryHistory.LibraryItems. Serializable because the history is.
''' </summary>
<Serializable()> Public Class LibraryItem
End Class
