' Hiding accessor for the project's own strings: each member returns its own key, unless the code that
' must match it needs a value of a certain form.
Namespace Global

    Public Class StringTable

        Public Shared Function AliasFind() As String
            Return "AliasFind"
        End Function

        Public Shared Function AliasPropKey1() As String
            Return "AliasPropKey1"
        End Function

        Public Shared Function AliasPropKey2() As String
            Return "AliasPropKey2"
        End Function

        Public Shared Function AliasPropKey3() As String
            Return "AliasPropKey3"
        End Function

        Public Shared Function AliasPropValue1() As String
            Return "AliasPropValue1"
        End Function

        Public Shared Function AliasPropValue2() As String
            Return "AliasPropValue2"
        End Function

        Public Shared Function AliasReplace() As String
            Return "AliasReplace"
        End Function

        Public Shared Function ColACTIVESCRIPTID() As String
            Return "ACTIVESCRIPTID"
        End Function

        Public Shared Function ColALIAS() As String
            Return "ALIAS"
        End Function

        Public Shared Function ColID() As String
            Return "ID"
        End Function

        Public Shared Function ColLIBID() As String
            Return "LIBID"
        End Function

        Public Shared Function ColNAME() As String
            Return "NAME"
        End Function

        Public Shared Function ColPROPID() As String
            Return "PROPID"
        End Function

        Public Shared Function ColSITEID() As String
            Return "SITEID"
        End Function

        Public Shared Function CopyPrefix() As String
            Return "CopyPrefix"
        End Function

        Public Shared Function DefaultGroupName() As String
            Return "DefaultGroupName"
        End Function

        Public Shared Function DiffgramNamespace() As String
            Return "DiffgramNamespace"
        End Function

        Public Shared Function DsTypeColumnName() As String
            Return "DSTYPE"
        End Function

        Public Shared Function IDConstraintName() As String
            Return "IDConstraintName"
        End Function

        Public Shared Function IdColumnName() As String
            Return "ID"
        End Function

        Public Shared Function LeftFromIdColumnName() As String
            Return "LEFTFROMID"
        End Function

        Public Shared Function MapValueFilterFormat() As String
            Return "SITEID = {0} AND VALUETYPE % {1} = {2} AND VALUENUMBER = {3}"
        End Function

        Public Shared Function MapValueKeyName() As String
            Return "MapValueKeyName"
        End Function

        Public Shared Function MapValueTableTypeName() As String
            Return "MapValueTableTypeName"
        End Function

        Public Shared Function MappingConditionTableName() As String
            Return "MAPPINGCONDITION"
        End Function

        Public Shared Function MappingGroupIdColumnName() As String
            Return "MAPPINGGROUPID"
        End Function

        Public Shared Function NameFilter() As String
            Return "NAME = '{0}'"
        End Function

        Public Shared Function NamespaceAttributeName() As String
            Return "NamespaceAttributeName"
        End Function

        Public Shared Function NumValueFilter() As String
            Return "SITEID = {0} AND VALUETYPE % {1} = {2} AND VALUENUMBER = {3}"
        End Function

        Public Shared Function ObjDataColumnName() As String
            Return "OBJDATA"
        End Function

        Public Shared Function ObjIdColumnName() As String
            Return "OBJID"
        End Function

        Public Shared Function ObjTypeColumnName() As String
            Return "OBJTYPE"
        End Function

        Public Shared Function ObjectInfoConstraintName() As String
            Return "ObjectInfoConstraintName"
        End Function

        Public Shared Function ObjectInfoTableName() As String
            Return "TBLOBJECTINFO"
        End Function

        Public Shared Function ObjectInfoTableTypeName() As String
            Return "ObjectInfoTableTypeName"
        End Function

        Public Shared Function OperatorColumnName() As String
            Return "OPERATOR"
        End Function

        Public Shared Function RightFromIdColumnName() As String
            Return "RIGHTFROMID"
        End Function

        Public Shared Function SecondNameFilter() As String
            Return "ALIAS = '{0}'"
        End Function

        Public Shared Function SiteIdColumnName() As String
            Return "SITEID"
        End Function

        Public Shared Function TableTypeAttributeName() As String
            Return "TableTypeAttributeName"
        End Function

        Public Shared Function TableTypeName() As String
            Return "TableTypeName"
        End Function

        Public Shared Function ValueIndexColumnName() As String
            Return "VALUEINDEX"
        End Function

        Public Shared Function ValueNumberColumnName() As String
            Return "VALUENUMBER"
        End Function

        Public Shared Function ValueOrderColumnName() As String
            Return "VALUEORDER"
        End Function

        Public Shared Function ValueSetIdColumnName() As String
            Return "MAPVALUESETID"
        End Function

        Public Shared Function ValueTextColumnName() As String
            Return "VALUETEXT"
        End Function

        Public Shared Function ValueTypeColumnName() As String
            Return "VALUETYPE"
        End Function

        Public Shared Function ValueViewExpression() As String
            Return ""
        End Function

        Public Shared Function ViewFilterText() As String
            Return ""
        End Function

        Public Shared Function XmlSchemaNamespace() As String
            Return "XmlSchemaNamespace"
        End Function

        Public Class Texts

            Public Shared Function LibIdNullMessage() As String
                Return "LibIdNullMessage"
            End Function

            Public Shared Function MappingGroupsRelationName() As String
                Return "FK_MAPPINGSET_IDIMAPPINGGROUP"
            End Function

            Public Shared Function MappingSetFilterFormat() As String
                Return "MAPPINGSETID = {0}"
            End Function

            Public Shared Function NameNullMessage() As String
                Return "NameNullMessage"
            End Function

            Public Shared Function PropIdNullMessage() As String
                Return "PropIdNullMessage"
            End Function

            Public Shared Function PropertiesNamePrefix() As String
                Return "PropertiesNamePrefix"
            End Function

            Public Shared Function PropertiesRelationName() As String
                Return "FK_MS_IDIPROP"
            End Function

            Public Shared Function SequenceSortOrder() As String
                Return "SEQUENCE"
            End Function

            Public Shared Function ValueSetNamePrefix() As String
                Return "ValueSetNamePrefix"
            End Function

        End Class

    End Class

End Namespace
