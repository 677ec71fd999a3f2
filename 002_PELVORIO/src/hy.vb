' Hiding accessor for the project's own strings (one class under four names: ha.hy, tb_ha.hy, hy, My.Resources.hy).
' Each member returns its own key, unless the code that must match it needs a value of a certain form.
Namespace ha

    Public Class hy

        Public Shared Function at() As String
            Return "at"
        End Function

        Public Shared Function bb() As String
            Return "bb"
        End Function

        Public Shared Function bC() As String
            Return "bC"
        End Function

        Public Shared Function bD() As String
            Return "bD"
        End Function

        Public Shared Function bE() As String
            Return "bE"
        End Function

        Public Shared Function bF() As String
            Return "bF"
        End Function

        Public Shared Function bG() As String
            Return "bG"
        End Function

        Public Shared Function bn() As String
            Return "bn"
        End Function

        Public Shared Function bO() As String
            Return "bO"
        End Function

        Public Shared Function bP() As String
            Return "bP"
        End Function

        Public Shared Function bQ() As String
            Return "bQ"
        End Function

        Public Shared Function bR() As String
            Return "bR"
        End Function

        Public Shared Function bS() As String
            Return "bS"
        End Function

        Public Shared Function bT() As String
            Return "bT"
        End Function

        Public Shared Function bU() As String
            Return "bU"
        End Function

        Public Shared Function BY() As String
            Return "BY"
        End Function

        Public Shared Function BZ() As String
            Return "BZ"
        End Function

        Public Shared Function c() As String
            Return "c"
        End Function

        Public Shared Function Ce() As String
            Return "Ce"
        End Function

        Public Shared Function CF() As String
            Return "CF"
        End Function

        Public Shared Function cG() As String
            Return "cG"
        End Function

        Public Shared Function CI() As String
            Return "CI"
        End Function

        Public Shared Function Cj() As String
            Return "Cj"
        End Function

        Public Shared Function cM() As String
            Return "cM"
        End Function

        Public Shared Function cN() As String
            Return "cN"
        End Function

        Public Shared Function cs() As String
            Return "cs"
        End Function

        Public Shared Function CX() As String
            Return "CX"
        End Function

        Public Shared Function d() As String
            Return "d"
        End Function

        Public Shared Function dB() As String
            Return "dB"
        End Function

        Public Shared Function dC() As String
            Return "dC"
        End Function

        Public Shared Function dD() As String
            Return "dD"
        End Function

        Public Shared Function DY() As String
            Return "DY"
        End Function

        Public Shared Function Dz() As String
            Return "Dz"
        End Function

        Public Shared Function EA() As String
            Return "EA"
        End Function

        Public Shared Function EB() As String
            Return "EB"
        End Function

        Public Shared Function EC() As String
            Return "EC"
        End Function

        Public Shared Function ED() As String
            Return "ED"
        End Function

        Public Shared Function ee() As String
            Return "ee"
        End Function

        Public Shared Function eF() As String
            Return "eF"
        End Function

        Public Shared Function eG() As String
            Return "eG"
        End Function

        Public Shared Function eH() As String
            Return "eH"
        End Function

        Public Shared Function eI() As String
            Return "eI"
        End Function

        Public Shared Function eJ() As String
            Return "eJ"
        End Function

        Public Shared Function eK() As String
            Return "eK"
        End Function

        Public Shared Function EL() As String
            Return "EL"
        End Function

        Public Shared Function EM() As String
            Return "EM"
        End Function

        Public Shared Function er() As String
            Return "er"
        End Function

        Public Shared Function ES() As String
            Return "ES"
        End Function

        Public Shared Function eU() As String
            Return "eU"
        End Function

        Public Shared Function eV() As String
            Return "eV"
        End Function

        Public Shared Function eW() As String
            Return "eW"
        End Function

        Public Shared Function GN() As String
            Return "GN"
        End Function

        Public Shared Function gs() As String
            Return "gs"
        End Function

        Public Shared Function K() As String
            Return "K"
        End Function

        Public Shared Function r() As String
            Return "r"
        End Function

        Public Shared Function W() As String
            Return "W"
        End Function

    End Class

End Namespace

Namespace My.Resources

    Public Class hy
        Inherits Global.PELVORIO.ha.hy
    End Class

End Namespace
