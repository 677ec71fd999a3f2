''' <summary>
''' Copies 55 ID sequence values from the site object when constructed, after the base constructor
''' runs, and writes them back onto the site object the base TBSite method rebuilds, so those
''' counters survive serialization.
''' </summary>
<System.Serializable()>
Public Class TBDataSite2
    Inherits TBDataSite

    ''' <summary>
    ''' Indices 0 through 54; both loops use GetUpperBound, so resizing this array changes how many
    ''' sequences are copied.
    ''' </summary>
    Private m_Sequences(54) As Integer

    Public Sub New(TBSite As Object, RemoveObjData As Boolean, Optional DoNotCompress As Boolean = False)
        MyBase.New(TBSite, RemoveObjData, DoNotCompress)
        For i As Integer = 0 To m_Sequences.GetUpperBound(0)
            m_Sequences(i) = TBSite.IDSequence(i)
        Next
    End Sub

    Public Overrides Function TBSite(Optional SetAdded As Boolean = False) As Object
        Dim Site As Object
        Site = MyBase.TBSite(SetAdded)
        For i As Integer = 0 To m_Sequences.GetUpperBound(0)
            Site.IDSequence(i) = m_Sequences(i)
        Next
        Return Site
    End Function
End Class
