Imports Model.Other.Define
Namespace Other
    ''' <summary>
    ''' Keeps the custom field settings and value lists in XML files beside the program.
    ''' </summary>
    Public Class Define
        ''' <summary>
        ''' Both paths sit in the program's base directory, so every instance, form and test reads
        ''' and writes the same two files.
        ''' </summary>
        Private Shared ReadOnly SettingFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DefineSetting.xml")
        Private Shared ReadOnly ContentFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DefineContent.xml")

        ''' <summary>
        ''' Returns an empty collection while the settings file does not exist yet, so callers get a
        ''' list to search rather than Nothing.
        ''' </summary>
        Public Function getSettingInfoCollection() As SettingInfoCollection
            Return Load(Of SettingInfoCollection)(SettingFile)
        End Function
        ''' <summary>
        ''' Replaces the whole settings file with mdls and reports 成功 or 失败 instead of throwing.
        ''' </summary>
        Public Function SaveSetting(ByVal mdls As SettingInfoCollection) As Common.ExecResult
            Return Save(SettingFile, mdls)
        End Function
        ''' <summary>
        ''' The saved alias of the field, else its own name. mdls Nothing reads the saved settings.
        ''' </summary>
        Public Function DefineByName(ByVal DefineId As String, ByVal mdls As SettingInfoCollection) As String
            ' Passing a collection lets a caller that resolves many ids read the file once rather
            ' than on every call.
            If mdls Is Nothing Then mdls = getSettingInfoCollection()
            Dim mdl As SettingInfo = mdls.byDefineId(DefineId)
            ' Falls back to the fixed name from DefineId, so Free01 with no saved setting gives
            ' 自由项1; an id outside DefineIds makes that lookup throw.
            If mdl Is Nothing Then Return Model.Constant.DefineId.DefineName(DefineId)
            Return mdl.A04_cDefineByName
        End Function
        ''' <summary>
        ''' A field with no saved setting counts as not in use; the file is read again on each call.
        ''' </summary>
        Public Function isUse(ByVal DefineId As String) As Boolean
            Dim mdl As SettingInfo = getSettingInfoCollection.byDefineId(DefineId)
            Return mdl IsNot Nothing AndAlso mdl.A07_bShow
        End Function

        Public Function getContentInfoCollection(ByVal DefineId As String) As ContentInfoCollection
            Dim mdls As New ContentInfoCollection
            ' Loads every stored value and keeps only those of DefineId, in file order, in a new
            ' collection.
            mdls.AddRange(Load(Of ContentInfoCollection)(ContentFile).FindAll(Function(mdl) mdl.A02_cDefineId = DefineId))
            Return mdls
        End Function
        ''' <summary>
        ''' Read, append and rewrite the whole file; no duplicate check is made here.
        ''' </summary>
        Public Function InsertContentInfo(ByVal mdl As ContentInfo) As Common.ExecResult
            Dim mdls As ContentInfoCollection = Load(Of ContentInfoCollection)(ContentFile)
            mdls.Add(mdl)
            Return Save(ContentFile, mdls)
        End Function
        Public Function DeleteContentInfo(ByVal DefineId As String, ByVal value As String) As Common.ExecResult
            Dim mdls As ContentInfoCollection = Load(Of ContentInfoCollection)(ContentFile)
            ' Removes every entry matching both id and value, so repeated entries go together.
            mdls.RemoveAll(Function(mdl) mdl.A02_cDefineId = DefineId AndAlso mdl.A04_cValue = value)
            Return Save(ContentFile, mdls)
        End Function

        ''' <summary>
        ''' A missing file yields a new empty T; exceptions from opening or deserializing reach the
        ''' caller, unlike in Save.
        ''' </summary>
        Private Shared Function Load(Of T As New)(ByVal file As String) As T
            If Not IO.File.Exists(file) Then Return New T
            Using stream As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read)
                Return CType(New Xml.Serialization.XmlSerializer(GetType(T)).Deserialize(stream), T)
            End Using
        End Function
        Private Shared Function Save(ByVal file As String, ByVal mdls As Object) As Common.ExecResult
            Try
                ' FileMode.Create truncates an existing file, so the saved list fully replaces the
                ' old one.
                Using stream As New IO.FileStream(file, IO.FileMode.Create)
                    ' The serializer is built from the runtime type, so the file holds the
                    ' collection type that Load later asks for.
                    Call New Xml.Serialization.XmlSerializer(mdls.GetType).Serialize(stream, mdls)
                End Using
                Return Common.ExecResult.成功
            Catch ex As Exception
                Return Common.ExecResult.失败
            End Try
        End Function
    End Class
End Namespace
