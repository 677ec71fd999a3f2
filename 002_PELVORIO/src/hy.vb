' Hiding accessor for the project's own strings (one class under four names: ha.hy, tb_ha.hy, hy, My.Resources.hy).
' Each member returns its own key, unless the code that must match it needs a value of a certain form.
Namespace ha

    Public Class hy

        Public Shared Function at() As String
            Return "DATATYPE"
        End Function

        Public Shared Function bb() As String
            Return "FK_PROPERTIES_DATALAYOUT"
        End Function

        Public Shared Function bC() As String
            Return "FK_DL_IDIINCATSET"
        End Function

        Public Shared Function bC2() As String
            Return "FK_DL_IDIRECORDSET"
        End Function

        Public Shared Function bD() As String
            Return "FK_DL_IDIOUTCATSET"
        End Function

        Public Shared Function bE() As String
            Return "FK_PROP_IDIVALUESET"
        End Function

        Public Shared Function bE2() As String
            Return "FK_REC_IDIPROP"
        End Function

        Public Shared Function bF() As String
            Return "FK_CATLIST_IDICATSET"
        End Function

        Public Shared Function bG() As String
            Return "FK_CATLIST_IDIPROP"
        End Function

        Public Shared Function bn() As String
            Return "FK_MAPPINGGROUP_MAPPING"
        End Function

        Public Shared Function bO() As String
            Return "FK_MAP_IDIMAPFROMSET"
        End Function

        Public Shared Function bo2() As String
            Return "FK_MAP_IDIPROP"
        End Function

        Public Shared Function bP() As String
            Return "FK_MF_IDIPROP"
        End Function

        Public Shared Function bp2() As String
            Return "FK_MF_IDIMAPFROMSET"
        End Function

        Public Shared Function bQ() As String
            Return "FK_MFS_IDIPROP"
        End Function

        Public Shared Function bq2() As String
            Return "FK_MS_IDIPROP"
        End Function

        Public Shared Function bR() As String
            Return "FK_LEFT_FROM"
        End Function

        Public Shared Function br2() As String
            Return "FK_RIGHT_FROM"
        End Function

        Public Shared Function bS() As String
            Return "FK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP"
        End Function

        Public Shared Function bs2() As String
            Return "FK_MG_IDIPROP"
        End Function

        Public Shared Function bT() As String
            Return "FK_MAPPINGSET_IDIMAPPINGGROUP"
        End Function

        Public Shared Function bt2() As String
            Return "bt2"
        End Function

        Public Shared Function bU() As String
            Return "bU"
        End Function

        Public Shared Function bu2() As String
            Return "bu2"
        End Function

        Public Shared Function BY() As String
            Return "FK_VALUE_IDIVALUESET"
        End Function

        Public Shared Function BZ() As String
            Return "FK_FIELD_IDIPROP"
        End Function

        Public Shared Function c() As String
            Return ""
        End Function

        Public Shared Function Ce() As String
            Return "FK_RTSO_IDIRTSCRIPTITEM"
        End Function

        Public Shared Function CF() As String
            Return "FK_RTPROPERTIES_RUNTIMESCRIPTOP"
        End Function

        Public Shared Function cG() As String
            Return "LENGTH"
        End Function

        Public Shared Function CI() As String
            Return "SEQ"
        End Function

        Public Shared Function Cj() As String
            Return vbLf
        End Function

        Public Shared Function cM() As String
            Return "LIBID"
        End Function

        Public Shared Function cN() As String
            Return "cN"
        End Function

        Public Shared Function cs() As String
            Return "Public Class "
        End Function

        Public Shared Function CX() As String
            Return "TABLELAYOUT"
        End Function

        Public Shared Function d() As String
            Return "NAME"
        End Function

        Public Shared Function dB() As String
            Return "dB"
        End Function

        Public Shared Function dC() As String
            Return "dC"
        End Function

        Public Shared Function db2() As String
            Return "db2"
        End Function

        Public Shared Function dc2() As String
            Return "dc2"
        End Function

        Public Shared Function dD() As String
            Return "dD"
        End Function

        Public Shared Function DY() As String
            Return "ALIAS"
        End Function

        Public Shared Function Dz() As String
            Return "PROPID"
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
            Return "ES{0}"
        End Function

        Public Shared Function Es2() As String
            Return "Es2{0}"
        End Function

        Public Shared Function eS3() As String
            Return "eS3"
        End Function

        Public Shared Function es4() As String
            Return "es4"
        End Function

        Public Shared Function ef2() As String
            Return "ef2"
        End Function

        Public Shared Function eg2() As String
            Return "eg2"
        End Function

        Public Shared Function eh2() As String
            Return "eh2"
        End Function

        Public Shared Function ej2() As String
            Return "ej2"
        End Function

        Public Shared Function ek2() As String
            Return "ek2"
        End Function

        Public Shared Function el2() As String
            Return "el2"
        End Function

        Public Shared Function em2() As String
            Return "em2"
        End Function

        Public Shared Function eu2() As String
            Return "eu2"
        End Function

        Public Shared Function ev2() As String
            Return "ev2"
        End Function

        Public Shared Function ew2() As String
            Return "ew2"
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
            Return "TABLETYPE"
        End Function

        Public Shared Function K() As String
            Return "K"
        End Function

        Public Shared Function r() As String
            Return "ID"
        End Function

        Public Shared Function W() As String
            Return "SITEID"
        End Function

    End Class

End Namespace

Namespace My.Resources

    Public Class hy
        Inherits Global.PELVORIO.ha.hy
    End Class

End Namespace
