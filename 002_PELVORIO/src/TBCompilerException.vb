''' <summary>
''' Base of the compile-error exceptions: where the error sits and whether that object is gone.
''' </summary>
Public MustInherit Class TBCompilerException
    Inherits Exception

    Public MustOverride Function SiteID() As Integer
    Public MustOverride Function ObjectID() As Decimal
    Public MustOverride Function IsDeleted() As Boolean
End Class
