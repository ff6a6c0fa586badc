' Stores application settings in one XML file in the application data folder. GetPropertyValues
' reads each value from a cached XmlDocument through GetValue. SetPropertyValues writes each value
' into the same document through SetValue and then saves the whole file. The document is loaded on
' the first SettingsXML call and kept in _mConfig. Properties carrying a
' SettingsManageabilityAttribute sit under the root element, and all others sit in a per-computer
' group element. A failed load sets _mLoadFailed, which stops the save.
Imports System.Configuration
Imports System.Collections.Specialized
Imports System.Xml
Imports System.IO

Public NotInheritable Class XmlSettingsProvider
    Inherits SettingsProvider

    Dim _mConfig As XmlDocument = Nothing
    ' True when an existing settings file could not be read, so it must not be overwritten.
    Dim _mLoadFailed As Boolean = False

    ''' <summary>
    ''' The name argument is ignored; the base receives the fixed ApplicationName instead.
    ''' </summary>
    Public Overrides Sub Initialize(
    ByVal name As String, ByVal col As NameValueCollection)
        MyBase.Initialize(Me.ApplicationName, col)
    End Sub

    ''' <summary>
    ''' The setter discards its value, so the name, and with it the settings file name, never
    ''' changes.
    ''' </summary>
    Public Overrides Property ApplicationName() As String
        Get
            Return StringResolver.ResolveString(918919250)
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Function GetSettingsFileName() As String
        Return (ApplicationName & StringResolver.ResolveString(918919264))
    End Function

    Public Overrides Sub SetPropertyValues(
    ByVal context As SettingsContext, ByVal collection As SettingsPropertyValueCollection)
        ' A load failure from an earlier call drops the cached document here, so the first
        ' SetValue below makes SettingsXML load the file again. If that load fails too, the flag
        ' is set again and the save is skipped, leaving the file untouched.
        If _mLoadFailed Then
            _mConfig = Nothing
            _mLoadFailed = False
        End If
        For Each onePropertyValue As SettingsPropertyValue In collection

            SetValue(onePropertyValue)
        Next
        If _mLoadFailed Then Exit Sub

        ' A failed save is swallowed, and the values then exist only in the cached document.
        Try
            SettingsXML.Save(Path.Combine(AppState.GetAppDataFolder(), GetSettingsFileName()))
        Catch
        End Try
    End Sub

    Public Overrides Function GetPropertyValues(
    ByVal context As SettingsContext, ByVal collection As SettingsPropertyCollection) As SettingsPropertyValueCollection
        Dim onePropertyValue As SettingsPropertyValue
        Dim propertyValues As New SettingsPropertyValueCollection

        For Each property1 As SettingsProperty In collection
            onePropertyValue = New SettingsPropertyValue(property1)
            ' Each value goes back as its stored string with IsDirty False; the
            ' SettingsPropertyValue turns SerializedValue into the typed value when that value is
            ' read.
            onePropertyValue.IsDirty = False
            onePropertyValue.SerializedValue = GetValue(property1)
            propertyValues.Add(onePropertyValue)
        Next

        Return propertyValues
    End Function

    Private Function SettingsXML() As XmlDocument
        ' If we dont hold an xml document, try opening one.
        ' If it doesnt exist then create a new one ready.
        If _mConfig Is Nothing Then

            _mConfig = New XmlDocument()
            ' With no resolver, loading fetches no external DTD or entity.
            _mConfig.XmlResolver = Nothing

            Try
                ' Any load failure starts an empty document. The next save replaces a missing file
                ' or one of malformed XML with that document.
                _mConfig.Load(Path.Combine(AppState.GetAppDataFolder(), GetSettingsFileName()))
            Catch ex As Exception
                ' For example, a locked file sets the flag, while a file with broken XML leaves it
                ' False.
                _mLoadFailed = File.Exists(Path.Combine(AppState.GetAppDataFolder(), GetSettingsFileName())) AndAlso Not TypeOf ex Is XmlException
                'Creates the root element
                Dim oDeclaration As XmlDeclaration = _mConfig.CreateXmlDeclaration(StringResolver.ResolveString(918919280), StringResolver.ResolveString(918919558), String.Empty)
                _mConfig.AppendChild(oDeclaration)

                Dim oElement As XmlNode = _mConfig.CreateNode(XmlNodeType.Element, StringResolver.ResolveString(918919578), String.Empty)
                _mConfig.AppendChild(oElement)
            End Try
        End If

        Return _mConfig

    End Function

    ''' <summary>
    ''' A missing node falls back to the property's default. For a grouped property with no node and
    ''' no default, ToString on Nothing throws and the catch returns an empty string.
    ''' </summary>
    Private Function GetValue(ByVal setting As SettingsProperty) As String

        Dim response As String = String.Empty

        Try

            Dim selectedNode As XmlNode

            ' Global settings sit directly under the root element. All others sit in a group
            ' element keyed by My.Computer.Name.
            If IsGlobal(setting) Then
                selectedNode = SettingsXML.SelectSingleNode(StringResolver.ResolveString(918919595) & setting.Name)
                ' If is global then there is no options group, so we only look for the name of the property.
                If selectedNode IsNot Nothing Then
                    response = selectedNode.InnerText
                ElseIf setting.DefaultValue IsNot Nothing Then
                    response = setting.DefaultValue.ToString()
                End If
            Else
                selectedNode = SettingsXML.SelectSingleNode(StringResolver.ResolveString(918919611) & My.Computer.Name & StringResolver.ResolveString(918926406) & setting.Name)
                ' If not global then there is an options group.
                If selectedNode IsNot Nothing Then
                    response = selectedNode.InnerText
                Else
                    response = setting.DefaultValue.ToString()
                End If
            End If

        Catch
            'if anything goes wrong then just return the default for that setting.
            If setting.DefaultValue IsNot Nothing Then
                response = setting.DefaultValue.ToString()
            Else
                response = String.Empty
            End If
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Updates the node if it exists. Otherwise it creates the node under the root for a global
    ''' property, or under the computer's group, creating that group first when it is missing. Every
    ''' SettingsXML call here loads the document if it is not yet cached.
    ''' </summary>
    Private Sub SetValue(ByVal setting As SettingsPropertyValue)

        Dim element As XmlElement
        Dim groupElement As XmlElement

        Try
            If IsGlobal(setting.Property) Then
                element = SettingsXML.SelectSingleNode(StringResolver.ResolveString(918919595) & setting.Name)
            Else
                element = SettingsXML.SelectSingleNode(StringResolver.ResolveString(918919611) & My.Computer.Name & StringResolver.ResolveString(918926406) & setting.Name)
            End If
        Catch
            ' A lookup that throws counts as not found, so a new element is created below.
            element = Nothing
        End Try
        ' if it is not found, then create the element
        If element IsNot Nothing Then
            element.InnerText = Convert.ToString(setting.SerializedValue)
            Return

        ElseIf IsGlobal(setting.Property) Then
            element = SettingsXML.CreateElement(setting.Name)
            element.InnerText = Convert.ToString(setting.SerializedValue)
            SettingsXML.SelectSingleNode(StringResolver.ResolveString(918919578)).AppendChild(element)
            Return
        End If

        Try
            ' A query that throws creates the group at once; a query that finds nothing returns
            ' Nothing, which the next check handles.
            groupElement = SettingsXML.SelectSingleNode(StringResolver.ResolveString(918919611) & My.Computer.Name)
        Catch
            groupElement = SettingsXML.CreateElement(StringResolver.ResolveString(918919622) & My.Computer.Name)
            SettingsXML.SelectSingleNode(StringResolver.ResolveString(918919578)).AppendChild(groupElement)
        End Try

        If groupElement Is Nothing Then
            groupElement = SettingsXML.CreateElement(StringResolver.ResolveString(918919622) & My.Computer.Name)
            SettingsXML.SelectSingleNode(StringResolver.ResolveString(918919578)).AppendChild(groupElement)
        End If
        element = SettingsXML.CreateElement(setting.Name)
        element.InnerText = Convert.ToString(setting.SerializedValue)
        groupElement.AppendChild(element)
    End Sub

    ''' <summary>
    ''' Walks the property's attribute dictionary. The first SettingsManageabilityAttribute found
    ''' makes the property global, and a property with none is stored per computer.
    ''' </summary>
    Private Function IsGlobal(ByVal setting As SettingsProperty) As Boolean
        For Each thing As Object In setting.Attributes
            Dim entry As DictionaryEntry = CType(thing, DictionaryEntry)
            Dim attribute As System.Attribute = CType(entry.Value, System.Attribute)

            If TypeOf attribute Is SettingsManageabilityAttribute Then
                Return True
            End If
        Next
        Return False
    End Function

End Class
