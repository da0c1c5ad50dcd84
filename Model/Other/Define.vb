Namespace Other.Define
    ''' <summary>
    ''' One saved settings row, as written to the settings XML; A01_cDefineId ties it to an id of
    ''' DefineId.
    ''' </summary>
    Public Class SettingInfo
        ''' <summary>
        ''' PN exposes property names as NameOf strings, so renaming a property keeps them in step;
        ''' A01_cDefineId has no entry.
        ''' </summary>
        Public Shared ReadOnly PN As New PropertyNames
        Public Property A01_cDefineId As String
        Public Property A02_cClass As String
        Public Property A03_cDefineName As String
        Public Property A04_cDefineByName As String
        Public Property A05_cDataType As String
        ''' <summary>
        ''' A06_iMaxLength, A07_bShow and A08_bCheckValue keep 0 and False when the XML lacks them,
        ''' and isUse treats a False A07_bShow as not in use.
        ''' </summary>
        Public Property A06_iMaxLength As Integer
        Public Property A07_bShow As Boolean
        Public Property A08_bCheckValue As Boolean

        Public Class PropertyNames
            Public ReadOnly A02_cClass As String = NameOf(SettingInfo.A02_cClass)
            Public ReadOnly A03_cDefineName As String = NameOf(SettingInfo.A03_cDefineName)
            Public ReadOnly A04_cDefineByName As String = NameOf(SettingInfo.A04_cDefineByName)
            Public ReadOnly A05_cDataType As String = NameOf(SettingInfo.A05_cDataType)
            Public ReadOnly A06_iMaxLength As String = NameOf(SettingInfo.A06_iMaxLength)
            Public ReadOnly A07_bShow As String = NameOf(SettingInfo.A07_bShow)
            Public ReadOnly A08_bCheckValue As String = NameOf(SettingInfo.A08_bCheckValue)
        End Class
    End Class

    Public Class SettingInfoCollection
        Inherits List(Of SettingInfo)
        ''' <summary>
        ''' First setting with this id, or Nothing when none; later rows with the same id are
        ''' ignored.
        ''' </summary>
        Public Function byDefineId(ByVal DefineId As String) As SettingInfo
            Return Find(Function(mdl) mdl.A01_cDefineId = DefineId)
        End Function
        ''' <summary>
        ''' All settings sharing an alias, in list order; more than one entry means the alias is
        ''' repeated.
        ''' </summary>
        Public Function byDefineByName(ByVal DefineByName As String) As SettingInfoCollection
            Dim mdls As New SettingInfoCollection
            mdls.AddRange(FindAll(Function(mdl) mdl.A04_cDefineByName = DefineByName))
            Return mdls
        End Function
    End Class

    Public Class ContentInfo
        Public Shared ReadOnly PN As New PropertyNames
        ''' <summary>
        ''' A02_cDefineId names the field a value belongs to; A03_cCode sits beside the value and
        ''' may stay Nothing.
        ''' </summary>
        Public Property A02_cDefineId As String
        Public Property A03_cCode As String
        Public Property A04_cValue As String

        Public Class PropertyNames
            Public ReadOnly A03_cCode As String = NameOf(ContentInfo.A03_cCode)
            Public ReadOnly A04_cValue As String = NameOf(ContentInfo.A04_cValue)
        End Class
    End Class

    Public Class ContentInfoCollection
        Inherits List(Of ContentInfo)
        ''' <summary>
        ''' First entry with this value or Nothing; values of different fields can match, so callers
        ''' filter by field first, as getContentInfoCollection does.
        ''' </summary>
        Public Function byValue(ByVal value As String) As ContentInfo
            Return Find(Function(mdl) mdl.A04_cValue = value)
        End Function
    End Class
End Namespace
