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
            Return "ColACTIVESCRIPTID"
        End Function

        Public Shared Function ColALIAS() As String
            Return "ColALIAS"
        End Function

        Public Shared Function ColID() As String
            Return "ColID"
        End Function

        Public Shared Function ColLIBID() As String
            Return "ColLIBID"
        End Function

        Public Shared Function ColNAME() As String
            Return "ColNAME"
        End Function

        Public Shared Function ColPROPID() As String
            Return "ColPROPID"
        End Function

        Public Shared Function ColSITEID() As String
            Return "ColSITEID"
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
            Return "DsTypeColumnName"
        End Function

        Public Shared Function IDConstraintName() As String
            Return "IDConstraintName"
        End Function

        Public Shared Function IdColumnName() As String
            Return "IdColumnName"
        End Function

        Public Shared Function LeftFromIdColumnName() As String
            Return "LeftFromIdColumnName"
        End Function

        Public Shared Function MapValueFilterFormat() As String
            Return "MapValueFilterFormat"
        End Function

        Public Shared Function MapValueKeyName() As String
            Return "MapValueKeyName"
        End Function

        Public Shared Function MapValueTableTypeName() As String
            Return "MapValueTableTypeName"
        End Function

        Public Shared Function MappingConditionTableName() As String
            Return "MappingConditionTableName"
        End Function

        Public Shared Function MappingGroupIdColumnName() As String
            Return "MappingGroupIdColumnName"
        End Function

        Public Shared Function NameFilter() As String
            Return "NameFilter"
        End Function

        Public Shared Function NamespaceAttributeName() As String
            Return "NamespaceAttributeName"
        End Function

        Public Shared Function NumValueFilter() As String
            Return "NumValueFilter"
        End Function

        Public Shared Function ObjDataColumnName() As String
            Return "ObjDataColumnName"
        End Function

        Public Shared Function ObjIdColumnName() As String
            Return "ObjIdColumnName"
        End Function

        Public Shared Function ObjTypeColumnName() As String
            Return "ObjTypeColumnName"
        End Function

        Public Shared Function ObjectInfoConstraintName() As String
            Return "ObjectInfoConstraintName"
        End Function

        Public Shared Function ObjectInfoTableName() As String
            Return "ObjectInfoTableName"
        End Function

        Public Shared Function ObjectInfoTableTypeName() As String
            Return "ObjectInfoTableTypeName"
        End Function

        Public Shared Function OperatorColumnName() As String
            Return "OperatorColumnName"
        End Function

        Public Shared Function RightFromIdColumnName() As String
            Return "RightFromIdColumnName"
        End Function

        Public Shared Function SecondNameFilter() As String
            Return "SecondNameFilter"
        End Function

        Public Shared Function SiteIdColumnName() As String
            Return "SiteIdColumnName"
        End Function

        Public Shared Function TableTypeAttributeName() As String
            Return "TableTypeAttributeName"
        End Function

        Public Shared Function TableTypeName() As String
            Return "TableTypeName"
        End Function

        Public Shared Function ValueIndexColumnName() As String
            Return "ValueIndexColumnName"
        End Function

        Public Shared Function ValueNumberColumnName() As String
            Return "ValueNumberColumnName"
        End Function

        Public Shared Function ValueOrderColumnName() As String
            Return "ValueOrderColumnName"
        End Function

        Public Shared Function ValueSetIdColumnName() As String
            Return "ValueSetIdColumnName"
        End Function

        Public Shared Function ValueTextColumnName() As String
            Return "ValueTextColumnName"
        End Function

        Public Shared Function ValueTypeColumnName() As String
            Return "ValueTypeColumnName"
        End Function

        Public Shared Function ValueViewExpression() As String
            Return "ValueViewExpression"
        End Function

        Public Shared Function ViewFilterText() As String
            Return "ViewFilterText"
        End Function

        Public Shared Function XmlSchemaNamespace() As String
            Return "XmlSchemaNamespace"
        End Function

        Public Class Texts

            Public Shared Function LibIdNullMessage() As String
                Return "LibIdNullMessage"
            End Function

            Public Shared Function MappingGroupsRelationName() As String
                Return "MappingGroupsRelationName"
            End Function

            Public Shared Function MappingSetFilterFormat() As String
                Return "MappingSetFilterFormat"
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
                Return "PropertiesRelationName"
            End Function

            Public Shared Function SequenceSortOrder() As String
                Return "SequenceSortOrder"
            End Function

            Public Shared Function ValueSetNamePrefix() As String
                Return "ValueSetNamePrefix"
            End Function

        End Class

    End Class

End Namespace
