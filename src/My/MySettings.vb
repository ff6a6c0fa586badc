Namespace My

    ''' <summary>
    ''' The program's settings (My.Settings and SettingsModule.Settings), kept in TextCrawler.settings
    ''' by PortableSettingsProvider and saved when the application shuts down.
    ''' </summary>
    <Global.System.Configuration.SettingsProvider(GetType(Global.TextCrawler.PortableSettingsProvider))> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Shared instance behind My.Settings and created once by the Shared initializer.
        ''' Synchronized marks it so the base class's indexer serializes reads and writes coming
        ''' from different threads. The CType succeeds because that call returns the same object it
        ''' was given, not a separate wrapper type.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        ''' <summary>
        ''' Starts False and is set to True only after the Shutdown handler has been attached; it
        ''' never goes back to False. While it is True, later reads of Default skip the lock
        ''' entirely.
        ''' </summary>
        Private Shared addedHandler As Boolean

        ''' <summary>
        ''' Private object whose only use is as the lock target while the Shutdown handler is
        ''' attached, so no outside code can take this lock or block on it.
        ''' </summary>
        Private Shared addedHandlerLockObject As New Object

        ''' <summary>
        ''' Handler attached to the application's Shutdown event by Default; it ignores its sender
        ''' and event arguments. It saves through My.Settings, which reaches the same shared
        ''' instance returned by Default. Save passes the current property values to the provider
        ''' named in the class attribute, which decides how they are written.
        ''' </summary>
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' When the project's save-on-exit option is off, nothing is written at shutdown, so
            ' changes made during the run survive only if other code calls Save itself.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        ''' <summary>
        ''' Every access to the settings passes through here, and every call returns the one shared
        ''' instance. The first call also attaches AutoSaveSettings to Shutdown. If nothing ever
        ''' reads Default, or Instance or My.Settings, which lead back to it, no handler is attached
        ''' and nothing is saved at exit.
        ''' </summary>
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                ' Double-checked test. The unlocked read keeps the common path cheap once the
                ' handler is in place. The second test inside the lock stops two threads that both
                ' saw False from each attaching the handler, which would make Save run twice at
                ' shutdown.
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            ' The handler is attached before the flag is set, both inside the
                            ' lock. A thread that finds the flag True therefore never needs to
                            ' attach anything.
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Returns the same object as Default and goes through Default's first-use path, so calling
        ''' it first also attaches the shutdown handler.
        ''' </summary>
        Public Shared Function Instance() As MySettings
            Return [Default]
        End Function

        ''' <summary>
        ''' Each property reads and writes the base class's string-keyed store, and the key string
        ''' must equal the property name. The base builds its property list from these members, so a
        ''' key that matches no property throws SettingsPropertyNotFoundException. Renaming a
        ''' property also renames the stored key, so a value saved under the old name no longer
        ''' loads and the default applies instead. UserScopedSetting makes the value writable and
        ''' included when Save runs. The DefaultSettingValue text is converted to the property type
        ''' when nothing is stored.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Baks() As Boolean
            Get
                ' The indexer returns Object. CType converts it to Boolean and throws
                ' InvalidCastException if the stored value cannot be converted.
                Return CType(Me("Baks"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                ' Assigning through the indexer raises SettingChanging, which a handler may
                ' cancel, and otherwise stores the value and raises PropertyChanged. The change
                ' stays in memory until Save runs.
                Me("Baks") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property BinaryFileMode() As Boolean
            Get
                Return CType(Me("BinaryFileMode"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryFileMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CaseSens() As Boolean
            Get
                Return CType(Me("CaseSens"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CaseSens") = value
            End Set
        End Property

        ''' <summary>
        ''' Among the Boolean settings, only ClrTxt, ScanSubs, ShowLineNos, DblClick_Default and
        ''' ShouldUpgrade default to True. A new user reads False from every other Boolean here.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ClrTxt() As Boolean
            Get
                Return CType(Me("ClrTxt"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ClrTxt") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ExtractFileNm() As Boolean
            Get
                Return CType(Me("ExtractFileNm"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ExtractFileNm") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FileCache() As Boolean
            Get
                Return CType(Me("FileCache"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FileCache") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FuzzyExactMatch() As Boolean
            Get
                Return CType(Me("FuzzyExactMatch"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FuzzyExactMatch") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Prev_Wrap() As Boolean
            Get
                Return CType(Me("Prev_Wrap"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Prev_Wrap") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property PreviewAll() As Boolean
            Get
                Return CType(Me("PreviewAll"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("PreviewAll") = value
            End Set
        End Property

        ''' <summary>
        ''' The six RE_ flags that follow are stored independently, each defaulting to False.
        ''' Nothing in this class rejects any combination of them, so whatever reads them receives
        ''' exactly the set last assigned.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RE_CaseSens() As Boolean
            Get
                Return CType(Me("RE_CaseSens"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RE_CaseSens") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RE_CultureInvariant() As Boolean
            Get
                Return CType(Me("RE_CultureInvariant"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RE_CultureInvariant") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RE_ECMA() As Boolean
            Get
                Return CType(Me("RE_ECMA"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RE_ECMA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RE_Indented() As Boolean
            Get
                Return CType(Me("RE_Indented"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RE_Indented") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RE_Multiline() As Boolean
            Get
                Return CType(Me("RE_Multiline"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RE_Multiline") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RE_Singleline() As Boolean
            Get
                Return CType(Me("RE_Singleline"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RE_Singleline") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ReplaceCountConfirm() As Boolean
            Get
                Return CType(Me("ReplaceCountConfirm"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ReplaceCountConfirm") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ReplaceSpecial() As Boolean
            Get
                Return CType(Me("ReplaceSpecial"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ReplaceSpecial") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ScanSubs() As Boolean
            Get
                Return CType(Me("ScanSubs"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ScanSubs") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowLineNos() As Boolean
            Get
                Return CType(Me("ShowLineNos"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ShowLineNos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TimeStampKeep() As Boolean
            Get
                Return CType(Me("TimeStampKeep"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TimeStampKeep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property WholeWord() As Boolean
            Get
                Return CType(Me("WholeWord"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("WholeWord") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property DblClick_Default() As Boolean
            Get
                Return CType(Me("DblClick_Default"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DblClick_Default") = value
            End Set
        End Property

        ''' <summary>
        ''' A user with no stored value reads True. The value changes only when code assigns to it,
        ''' and it persists only through a later Save.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShouldUpgrade() As Boolean
            Get
                Return CType(Me("ShouldUpgrade"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ShouldUpgrade") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowSplash() As Boolean
            Get
                Return CType(Me("ShowSplash"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ShowSplash") = value
            End Set
        End Property

        ''' <summary>
        ''' Integer defaults are parsed from their attribute text; for example, "10" here yields 10.
        ''' The setters store any Integer without a range check, including zero or negatives, so
        ''' callers that need limits must enforce them before assigning.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property ComboMax() As Integer
            Get
                ' CType converts the boxed value to Integer. A stored value that cannot be
                ' converted throws here rather than falling back to the default.
                Return CType(Me("ComboMax"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ComboMax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property DefaultEncoding() As Integer
            Get
                Return CType(Me("DefaultEncoding"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("DefaultEncoding") = value
            End Set
        End Property

        ''' <summary>
        ''' EndPrev and MidPrev both default to 40 and LinePrev to 100. Each is stored and saved
        ''' independently of the others.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("40")> _
        Public Property EndPrev() As Integer
            Get
                Return CType(Me("EndPrev"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("EndPrev") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("40")> _
        Public Property MidPrev() As Integer
            Get
                Return CType(Me("MidPrev"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MidPrev") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property LinePrev() As Integer
            Get
                Return CType(Me("LinePrev"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LinePrev") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FindTabNo() As Integer
            Get
                Return CType(Me("FindTabNo"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FindTabNo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FileSearchTabNo() As Integer
            Get
                Return CType(Me("FileSearchTabNo"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FileSearchTabNo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LineEndType() As Integer
            Get
                Return CType(Me("LineEndType"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LineEndType") = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the neighbouring Integer settings that start at 0, ShowAll starts at 1 for a user
        ''' with no stored value.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ShowAll() As Integer
            Get
                Return CType(Me("ShowAll"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ShowAll") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Form_Maximized() As Integer
            Get
                Return CType(Me("Form_Maximized"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Form_Maximized") = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to 213 for a new user. As with the other Integer settings, any value assigned
        ''' is stored unchanged.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("213")> _
        Public Property Form_Dragline() As Integer
            Get
                Return CType(Me("Form_Dragline"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Form_Dragline") = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a String even though its default text is "1". Readers receive the text "1", not
        ''' a number, and must parse it; non-numeric text assigned here is stored and saved without
        ''' any check.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property FuzzyTol() As String
            Get
                Return CType(Me("FuzzyTol"), String)
            End Get
            Set(ByVal value As String)
                Me("FuzzyTol") = value
            End Set
        End Property

        ''' <summary>
        ''' String settings return whatever text was last assigned, unchanged. Nothing in this class
        ''' checks that the value is a valid path, file or argument list before it is stored.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property DblClick_App() As String
            Get
                Return CType(Me("DblClick_App"), String)
            End Get
            Set(ByVal value As String)
                Me("DblClick_App") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property DblClick_Params() As String
            Get
                Return CType(Me("DblClick_Params"), String)
            End Get
            Set(ByVal value As String)
                Me("DblClick_Params") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Exclude_Last() As String
            Get
                Return CType(Me("Exclude_Last"), String)
            End Get
            Set(ByVal value As String)
                Me("Exclude_Last") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastDir() As String
            Get
                Return CType(Me("LastDir"), String)
            End Get
            Set(ByVal value As String)
                Me("LastDir") = value
            End Set
        End Property

        ''' <summary>
        ''' A user with no stored value reads the filter text "*.*". Any other text assigned
        ''' replaces it as is.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("*.*")> _
        Public Property LastFilter() As String
            Get
                Return CType(Me("LastFilter"), String)
            End Get
            Set(ByVal value As String)
                Me("LastFilter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastOWFile() As String
            Get
                Return CType(Me("LastOWFile"), String)
            End Get
            Set(ByVal value As String)
                Me("LastOWFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastSingleFile() As String
            Get
                Return CType(Me("LastSingleFile"), String)
            End Get
            Set(ByVal value As String)
                Me("LastSingleFile") = value
            End Set
        End Property

        ''' <summary>
        ''' The collection settings have no DefaultSettingValue, so this class sets no starting
        ''' contents for them. The getter returns the stored collection object itself. Calling Add
        ''' or Remove on it changes the setting in memory without going through the setter, so
        ''' SettingChanging and PropertyChanged are not raised for such edits.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property Exclude_List() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("Exclude_List"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("Exclude_List") = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning a new collection replaces the stored reference through the setter and raises
        ''' the change events. Editing the returned collection in place does neither.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property FilterList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("FilterList"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("FilterList") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property FindStrings() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("FindStrings"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("FindStrings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property FolderHistory() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("FolderHistory"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("FolderHistory") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property FuzzyFindHist() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("FuzzyFindHist"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("FuzzyFindHist") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property RegExFindHist() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("RegExFindHist"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("RegExFindHist") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property RegExRepHist() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("RegExRepHist"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("RegExRepHist") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property ReplaceStrings() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ReplaceStrings"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("ReplaceStrings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property SingleFileHist() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("SingleFileHist"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("SingleFileHist") = value
            End Set
        End Property

        ''' <summary>
        ''' The default text is an XmlSerializer form of a string array that loads as a
        ''' StringCollection of seven entries: "160", "220", "60", "70", "120", "80", "80". The
        ''' entries are strings, so readers must convert them to numbers. Editing this attribute
        ''' changes only what users with no stored value receive.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?><ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><string>160</string><string>220</string><string>60</string><string>70</string><string>120</string><string>80</string><string>80</string></ArrayOfString>")> _
        Public Property FileListColWidths() As Global.System.Collections.Specialized.StringCollection
            Get
                ' Returns the stored collection object. Changing an entry in place alters the
                ' in-memory setting without raising change events.
                Return CType(Me("FileListColWidths"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("FileListColWidths") = value
            End Set
        End Property

        ''' <summary>
        ''' FontConverter turns "Arial, 9.75pt" into a regular Arial font of 9.75 points.
        ''' PrevHighFont below uses the same face and size with Bold style.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("Arial, 9.75pt")> _
        Public Property PreviewFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("PreviewFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("PreviewFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("Arial, 9.75pt, style=Bold")> _
        Public Property PrevHighFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("PrevHighFont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("PrevHighFont") = value
            End Set
        End Property

        ''' <summary>
        ''' ColorConverter turns the named-colour default text into a Color. Black, Yellow, Aqua and
        ''' Black are the defaults for the four colour settings.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property HiLiteForeColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("HiLiteForeColour"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("HiLiteForeColour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("Yellow")> _
        Public Property HiLiteBackColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("HiLiteBackColour"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("HiLiteBackColour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("Aqua")> _
        Public Property HiLiteAltBackColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("HiLiteAltBackColour"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("HiLiteAltBackColour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property PreviewColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PreviewColour"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("PreviewColour") = value
            End Set
        End Property

        ''' <summary>
        ''' PointConverter parses "11, 37" into X = 11, Y = 37. The first number is X and the second
        ''' is Y.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("11, 37")> _
        Public Property Form_Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("Form_Location"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("Form_Location") = value
            End Set
        End Property

        ''' <summary>
        ''' SizeConverter parses "806, 661" into Width = 806, Height = 661. Like Form_Location, this
        ''' is returned unchanged, with no check against screen bounds.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute()> _
         <Global.System.Configuration.DefaultSettingValueAttribute("806, 661")> _
        Public Property Form_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("Form_Size"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("Form_Size") = value
            End Set
        End Property
    End Class
End Namespace
