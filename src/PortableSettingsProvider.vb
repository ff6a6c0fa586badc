Imports System.Configuration
Imports System.Xml
Imports System.IO

''' <summary>
''' Keeps all settings in one XML file. Roaming settings are children of the Settings root, and the
''' others sit under a Comp_ plus machine-name element, so one portable file can serve several
''' computers.
''' </summary>
Public Class PortableSettingsProvider
    Inherits SettingsProvider

    'XmlDocument that represents our settings file.
    Private m_SettingsXML As XmlDocument = Nothing
    'True when an existing settings file could not be read, so it must not be overwritten.
    Private m_LoadFailed As Boolean = False
    'Name of application root element in settings file
    Const SETTINGSROOT As String = "Settings"

    Public Overrides Sub Initialize(ByVal name As String, _
                                ByVal col As System.Collections.Specialized.NameValueCollection)
        ' The fixed ApplicationName is passed to the base class instead of the supplied name.
        MyBase.Initialize(Me.ApplicationName, col)
    End Sub

    ''' <summary>
    ''' The setter ignores assignments. This name fixes both the settings folder and the file name.
    ''' </summary>
    Public Overrides Property ApplicationName() As String
        Get
            Return "TextCrawler"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overridable Function GetAppSettingsPath() As String
        Dim fi As New FileInfo(Application.ExecutablePath)
        Dim dirpath As String = fi.DirectoryName
        ' This is a substring test. Under Program Files, settings go to
        ' LocalApplicationData\TextCrawler. Anywhere else, they sit beside the executable.
        If dirpath.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)) Then
            'We are not portable, so use local path:
            dirpath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & Me.ApplicationName
            If Not Directory.Exists(dirpath) Then Directory.CreateDirectory(dirpath)
        End If
        Return dirpath

    End Function

    Public Overridable Function GetAppSettingsFilename() As String
        Return Me.ApplicationName & ".settings"
    End Function


    Public Overrides Sub SetPropertyValues(ByVal context As System.Configuration.SettingsContext, ByVal propvals As System.Configuration.SettingsPropertyValueCollection)

        'Iterate through the settings to be stored  
        '  Only dirty settings are included in propvals, and only ones relevant to this provider
        If m_LoadFailed Then
            m_SettingsXML = Nothing
            m_LoadFailed = False
        End If
        For Each propval As SettingsPropertyValue In propvals
            SetValue(propval)
        Next
        If m_LoadFailed Then Exit Sub

        Try
            ' Save failures are swallowed, so the changes then exist only in memory.
            SettingsXML.Save(Path.Combine(GetAppSettingsPath, GetAppSettingsFilename))
        Catch ex As Exception
            'Ignore if cant save, device been ejected
        End Try
    End Sub

    Public Overrides Function GetPropertyValues(ByVal context As System.Configuration.SettingsContext, ByVal props As System.Configuration.SettingsPropertyCollection) As System.Configuration.SettingsPropertyValueCollection
        'Create new collection of values
        Dim values As New SettingsPropertyValueCollection
        Dim setting As SettingsPropertyValue
        'Iterate through the settings to be retrieved  
        '  Only those included in props, and only ones relevant to this provider
        For Each prop As SettingsProperty In props

            setting = New SettingsPropertyValue(prop)
            ' Loaded values start clean, so only settings changed afterwards reach
            ' SetPropertyValues.
            setting.IsDirty = False
            setting.SerializedValue = GetValue(prop)
            values.Add(setting)
        Next
        Return values
    End Function

    'Read-only lazy-load access to an XmlDocument to represent our settings file
    Private ReadOnly Property SettingsXML() As XmlDocument
        Get
            'If m_SettingsXML hasn't been loaded already
            If m_SettingsXML Is Nothing Then
                'Create new document
                m_SettingsXML = New XmlDocument()

                ' Any load failure, whether the file is missing or malformed, yields a document with
                ' just a declaration and the root. The next save replaces a missing or malformed
                ' file with it.
                Try
                    'Load document
                    m_SettingsXML.Load(Path.Combine(GetAppSettingsPath, GetAppSettingsFilename))

                Catch ex As Exception
                    m_LoadFailed = File.Exists(Path.Combine(GetAppSettingsPath, GetAppSettingsFilename)) AndAlso Not TypeOf ex Is XmlException
                    'Create new document
                    Dim dec As XmlDeclaration = m_SettingsXML.CreateXmlDeclaration("1.0", "utf-8", String.Empty)
                    m_SettingsXML.AppendChild(dec)
                    ' Create the root element
                    Dim node As XmlNode = m_SettingsXML.CreateNode(XmlNodeType.Element, SETTINGSROOT, "")
                    m_SettingsXML.AppendChild(node)
                End Try


            End If
            Return m_SettingsXML

        End Get
    End Property

    Private Function GetValue(ByVal setting As SettingsProperty) As String
        Dim ret As String = ""
        Try
            If IsRoaming(setting) = True Then
                ' A missing node makes SelectSingleNode return Nothing, so InnerText throws. The
                ' catch turns that into the default value.
                ret = SettingsXML.SelectSingleNode("Settings/" & setting.Name).InnerText
            Else
                ret = SettingsXML.SelectSingleNode("Settings/Comp_" & My.Computer.Name & _
                                                   "/" & setting.Name).InnerText
            End If
        Catch
            ' With no default, an empty string is returned.
            If (Not setting.DefaultValue Is Nothing) Then
                ret = setting.DefaultValue.ToString
            Else
                ret = ""
            End If
        End Try
        Return ret
    End Function

    Private Sub SetValue(ByVal propVal As SettingsPropertyValue)
        Dim CompNode As XmlElement
        Dim SettingNode As XmlElement
        'Determine if the setting is roaming.
        'If roaming then the value is stored as an element under the root
        'Otherwise it is stored under a machine name node 
        Try
            ' Setting names and the machine name become element names, so they must be valid XML
            ' names.
            If IsRoaming(propVal.Property) = True Then
                SettingNode = CType(SettingsXML.SelectSingleNode("Settings/" & propVal.Name), XmlElement)
            Else
                SettingNode = CType(SettingsXML.SelectSingleNode("Settings/Comp_" & My.Computer.Name & _
                                         "/" & propVal.Name), XmlElement)
            End If
        Catch
            SettingNode = Nothing
        End Try

        'Check to see if the node exists, if so then set its new value
        If Not SettingNode Is Nothing Then
            SettingNode.InnerText = Convert.ToString(propVal.SerializedValue)
        Else
            If IsRoaming(propVal.Property) Then
                'Store the value as an element of the Settings Root Node
                SettingNode = SettingsXML.CreateElement(propVal.Name)
                SettingNode.InnerText = Convert.ToString(propVal.SerializedValue)
                SettingsXML.SelectSingleNode(SETTINGSROOT).AppendChild(SettingNode)
            Else
                'Its machine specific, store as an element of the machine name node,
                'creating a new machine name node if one doesnt exist.
                Try
                    ' SelectSingleNode returns Nothing when the machine element is absent. The
                    ' check below creates it in that case.
                    CompNode = CType(SettingsXML.SelectSingleNode("Settings/Comp_" & My.Computer.Name), XmlElement)
                Catch e As Exception
                    CompNode = SettingsXML.CreateElement("Comp_" & My.Computer.Name)
                    SettingsXML.SelectSingleNode(SETTINGSROOT).AppendChild(CompNode)
                End Try
                If CompNode Is Nothing Then
                    CompNode = SettingsXML.CreateElement("Comp_" & My.Computer.Name)
                    SettingsXML.SelectSingleNode(SETTINGSROOT).AppendChild(CompNode)
                End If
                ' Only reached when the setting node was not found above, so this does not
                ' duplicate an existing element.
                SettingNode = SettingsXML.CreateElement(propVal.Name)
                SettingNode.InnerText = Convert.ToString(propVal.SerializedValue)
                CompNode.AppendChild(SettingNode)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any SettingsManageabilityAttribute on the property counts as roaming. Its value is not
    ''' inspected.
    ''' </summary>
    Private Function IsRoaming(ByVal prop As SettingsProperty) As Boolean
        Dim attribEnum As IDictionaryEnumerator = prop.Attributes.GetEnumerator
        While attribEnum.MoveNext()
            Dim entry As DictionaryEntry = CType(attribEnum.Current, DictionaryEntry)
            Dim attrib As Attribute = CType(entry.Value, Attribute)
            If TypeOf attrib Is SettingsManageabilityAttribute Then Return True
        End While
        Return False
    End Function

End Class
