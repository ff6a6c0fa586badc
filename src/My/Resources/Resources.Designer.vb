Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.TextCrawler.PlaceholderResources(GetType(Resources))
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        Friend ReadOnly Property id_1088745598() As String
            Get
                Return ResourceManager.GetString("id_1088745598", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1103262177() As String
            Get
                Return ResourceManager.GetString("id_1103262177", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1108676763() As String
            Get
                Return ResourceManager.GetString("id_1108676763", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1264847416() As String
            Get
                Return ResourceManager.GetString("id_1264847416", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1350924244() As String
            Get
                Return ResourceManager.GetString("id_1350924244", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1469287800() As String
            Get
                Return ResourceManager.GetString("id_1469287800", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1554559443() As String
            Get
                Return ResourceManager.GetString("id_1554559443", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1583728021() As String
            Get
                Return ResourceManager.GetString("id_1583728021", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1622956674() As String
            Get
                Return ResourceManager.GetString("id_1622956674", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_1930318512() As String
            Get
                Return ResourceManager.GetString("id_1930318512", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_297040127() As String
            Get
                Return ResourceManager.GetString("id_297040127", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_440681001() As String
            Get
                Return ResourceManager.GetString("id_440681001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_447136872() As String
            Get
                Return ResourceManager.GetString("id_447136872", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_475816022() As String
            Get
                Return ResourceManager.GetString("id_475816022", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_479698694() As String
            Get
                Return ResourceManager.GetString("id_479698694", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_579228923() As String
            Get
                Return ResourceManager.GetString("id_579228923", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_684260146() As String
            Get
                Return ResourceManager.GetString("id_684260146", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_684260146_Text() As String
            Get
                Return ResourceManager.GetString("id_684260146_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_797483873() As String
            Get
                Return ResourceManager.GetString("id_797483873", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_899920582() As String
            Get
                Return ResourceManager.GetString("id_899920582", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_902193482() As String
            Get
                Return ResourceManager.GetString("id_902193482", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_911122818() As String
            Get
                Return ResourceManager.GetString("id_911122818", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_911122818_Text() As String
            Get
                Return ResourceManager.GetString("id_911122818_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_924274747() As String
            Get
                Return ResourceManager.GetString("id_924274747", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_995650817() As String
            Get
                Return ResourceManager.GetString("id_995650817", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property id_995650817_Text() As String
            Get
                Return ResourceManager.GetString("id_995650817_Text", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
