''' <summary>
''' Describes a table as a serializable record: a Decimal ID, a name, an alias and a list of Field
''' entries.
''' </summary>
<Serializable()> Public Class Table
    Public Property TableId() As Decimal
        Get
            Return _TableId
        End Get
        Set(ByVal value As Decimal)
            _TableId = value
        End Set
    End Property
    Private _TableId As Decimal

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String

    Public Property TableAlias() As String
        Get
            Return _TableAlias
        End Get
        Set(ByVal value As String)
            _TableAlias = value
        End Set
    End Property
    Private _TableAlias As String

    Public Property Fields() As List(Of Field)
        Get
            Return _Fields
        End Get
        Set(ByVal value As List(Of Field))
            _Fields = value
        End Set
    End Property
    Private _Fields As List(Of Field)

    Public Sub New()
        ' The list is assigned through the property so Fields is an empty list, not Nothing, on a
        ' new instance; later assignments may still replace it or set it to Nothing.
        Fields = New List(Of Field)
    End Sub
End Class
