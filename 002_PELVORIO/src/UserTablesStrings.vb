' Hiding accessors for the strings of UserTables and SiteInfo (TextStore.Keys, AppStrings, ResourceText, ResStrings).
' Each member returns its own key, unless the code that must match it needs a value of a certain form
' (a table, column or relation name other code uses, a filter or format with the placeholders its callers fill,
' a separator).

Public Class TextStore

    Public Class Keys

        Public Shared Function SerializationSchemaName() As String
            Return "XmlSchema"
        End Function

        Public Shared Function TableLayoutTableName() As String
            Return "TABLELAYOUT"
        End Function

        Public Shared Function TableFieldTableName() As String
            Return "TABLEFIELD"
        End Function

        Public Shared Function TablePropertiesTableName() As String
            Return "TABLEPROPERTIES"
        End Function

        Public Shared Function TableValueSetTableName() As String
            Return "TABLEVALUESET"
        End Function

        Public Shared Function TableValueTableName() As String
            Return "TABLEVALUE"
        End Function

        Public Shared Function ObjectInfoTableName() As String
            Return "TBLOBJECTINFO"
        End Function

        Public Shared Function TblFieldPropRelationName() As String
            Return "merge_TABLEFIELD_TABLEPROPERTIES"
        End Function

        Public Shared Function TblFieldLayoutRelationName() As String
            Return "TblFieldLayoutRelationName"
        End Function

        Public Shared Function ValueSetRelationName() As String
            Return "VALUESET_VALUE"
        End Function

        Public Shared Function LayoutPropRelationName() As String
            Return "merge_TABLELAYOUT_TABLEPROPERTIES"
        End Function

        Public Shared Function PropValueSetRelationName() As String
            Return "merge_TABLEPROPERTIES_TABLEVALUESET"
        End Function

        Public Shared Function DataSetNameText() As String
            Return "DataSetNameText"
        End Function

        Public Shared Function EmptyText() As String
            Return ""
        End Function

        Public Shared Function NamespaceText() As String
            Return "NamespaceText"
        End Function

    End Class

End Class

Public Class AppStrings

    Public Shared Function SiteIdColumn() As String
        Return "SITEID"
    End Function

    Public Shared Function PropertiesNamePrefix() As String
        Return "PropertiesNamePrefix"
    End Function

    Public Shared Function ValueSetNamePrefix() As String
        Return "ValueSetNamePrefix"
    End Function

    Public Shared Function AliasNullMessage() As String
        Return "AliasNullMessage"
    End Function

    Public Shared Function PropIdNullMessage() As String
        Return "PropIdNullMessage"
    End Function

    Public Shared Function FormatNullMessage() As String
        Return "FormatNullMessage"
    End Function

    Public Shared Function DecimalLengthNullMessage() As String
        Return "DecimalLengthNullMessage"
    End Function

    Public Shared Function PropertiesFieldRelation() As String
        Return "merge_TABLEFIELD_TABLEPROPERTIES"
    End Function

    Public Shared Function LayoutFieldRelation() As String
        Return "TblFieldLayoutRelationName"
    End Function

    Public Shared Function AliasOldText() As String
        Return "AliasOldText"
    End Function

    Public Shared Function AliasNewText() As String
        Return "AliasNewText"
    End Function

End Class

Public Class ResourceText

    Public Shared Function RelationPropertiesLayout() As String
        Return "merge_TABLELAYOUT_TABLEPROPERTIES"
    End Function

    Public Shared Function RelationLayoutField() As String
        Return "TblFieldLayoutRelationName"
    End Function

    Public Shared Function VersionFormat() As String
        Return "0.00"
    End Function

    Public Shared Function LibraryIdFormat() As String
        Return "{0}.{1,2:00}"
    End Function

    Public Shared Function DuplicateGlobalsMessage() As String
        Return "DuplicateGlobalsMessage"
    End Function

    Public Shared Function DuplicateRunToRunsMessage() As String
        Return "DuplicateRunToRunsMessage"
    End Function

    Public Shared Function DuplicateMasterDataMessage() As String
        Return "DuplicateMasterDataMessage"
    End Function

    Public Shared Function FieldFilter() As String
        Return "TABLELAYOUTID = {0} AND NAME = '{1}'"
    End Function

    Public Shared Function EmptyText() As String
        Return ""
    End Function

    Public Shared Function ObjectInfoFilter() As String
        Return "OBJID = {0}"
    End Function

    Public Shared Function AliasFindText() As String
        Return "AliasFindText"
    End Function

    Public Shared Function AliasReplaceText() As String
        Return "AliasReplaceText"
    End Function

    Public Shared Function MissingDataSetMessage() As String
        Return "MissingDataSetMessage"
    End Function

    Public Shared Function MissingSchemaMessage() As String
        Return "MissingSchemaMessage"
    End Function

End Class

Public Class ResStrings

    Public Shared Function strSettingLookupFormat() As String
        Return "SITEID = {0} AND APP = {1} AND KEY = '{2}'"
    End Function

    Public Shared Function strDeviceTypeSeparator() As String
        Return ","
    End Function

    Public Shared Function strStrongTypingException() As String
        Return "strStrongTypingException"
    End Function

    Public Shared Function strStrongTypingException1() As String
        Return "strStrongTypingException1"
    End Function

    Public Shared Function strUpdateLookupFormat() As String
        Return "SITEID = {0}"
    End Function

    Public Shared Function strLastUpdateSort() As String
        Return "ID DESC"
    End Function

    Public Shared Function strLayoutMustHavePrimaryKey() As String
        Return "strLayoutMustHavePrimaryKey"
    End Function

    Public Shared Function strMaster() As String
        Return "strMaster"
    End Function

    Public Shared Function strCapnum() As String
        Return "strCapnum"
    End Function

    Public Shared Function strFilter() As String
        Return "strFilter"
    End Function

    Public Shared Function strSourceNotDefinedException() As String
        Return "strSourceNotDefinedException"
    End Function

    Public Shared Function strCapacityInfoFormat() As String
        Return ","
    End Function

    Public Shared Function strCapacityLayoutError() As String
        Return "strCapacityLayoutError"
    End Function

    Public Shared Function strNoMasterTable() As String
        Return "strNoMasterTable"
    End Function

    Public Shared Function strCapacityDataNotAvailable() As String
        Return "strCapacityDataNotAvailable"
    End Function

    Public Shared Function strSite() As String
        Return "strSite"
    End Function

    Public Shared Function strTextIDDelimiter() As String
        Return ","
    End Function

    Public Shared Function strIDFormatString() As String
        Return "{0}.{1:000000}"
    End Function

End Class
