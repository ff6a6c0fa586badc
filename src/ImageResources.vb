Option Explicit On
Option Strict On

''' <summary>
''' Typed access to bitmap resources. Every key is resolved through StringResolver at run time;
''' the images come from the PlaceholderResources stand-in.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module ImageResources

    ''' <summary>
    ''' Backing field for ResourceManager. It stays Nothing until that property is first read, and
    ''' the Bitmap properties reach it only through the property, so none of them sees it
    ''' uninitialized.
    ''' </summary>
    Private resourceMan As Global.System.Resources.ResourceManager

    ''' <summary>
    ''' Backing field for ResourceCulture. It starts as Nothing and goes unchanged as the culture
    ''' argument to every GetObject call below, so the setter is the only way to change which
    ''' culture the lookups use.
    ''' </summary>
    Private currentCulture As Global.System.Globalization.CultureInfo

    ''' <summary>
    ''' Every Bitmap property calls this getter before its lookup, so the first image read is what
    ''' creates the instance.
    ''' </summary>
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            ' Created on first use and then reused. There is no lock, so concurrent first calls
            ' can each create an instance.
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                ' Under Option Strict On, this assignment compiles only because
                ' PlaceholderResources can be assigned to a ResourceManager. The module's own type
                ' is handed to its constructor.
                resourceMan = New PlaceholderResources(GetType(ImageResources))
            End If
            ' After the first call, this returns the same stored instance each time, unless a
            ' concurrent first call replaced it.
            Return resourceMan
        End Get
    End Property

    ''' <summary>
    ''' Nothing makes lookups use the thread's current UI culture. Setting it affects every Bitmap
    ''' property read afterwards.
    ''' </summary>
    Friend Property ResourceCulture() As Global.System.Globalization.CultureInfo
        Get
            ' Returns the last value assigned, or Nothing if the setter was never called. No
            ' default is filled in here.
            Return currentCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            ' There is no validation. Assigning Nothing restores the default culture choice, and
            ' since no images are cached, the next Bitmap read already uses the new value.
            currentCulture = value
        End Set
    End Property

    ''' <summary>
    ''' Each read repeats the lookup, and nothing is cached in this module.
    ''' </summary>
    Friend ReadOnly Property Bitmap01() As System.Drawing.Bitmap
        Get
            ' GetObject returns Nothing for a key that is not present, and CType then passes
            ' Nothing on rather than throwing.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921135), currentCulture)
            ' A resource of another type makes this throw InvalidCastException.
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Bitmap02 through Bitmap18 repeat the Bitmap01 pattern, each with its own resolved key.
    ''' </summary>
    Friend ReadOnly Property Bitmap02() As System.Drawing.Bitmap
        Get
            ' The integer is turned into the resource name by StringResolver on every read. The
            ' resolved string, not the integer, is the key GetObject searches for.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921121), currentCulture)
            ' As in Bitmap01, a missing key yields Nothing here, so callers must check the result
            ' before drawing with it.
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap03() As System.Drawing.Bitmap
        Get
            ' Each property passes its own distinct integer. Changing one integer changes only
            ' that property's resolved key.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921139), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap04() As System.Drawing.Bitmap
        Get
            ' The resolution and lookup run on every read, so reading this in a loop repeats both
            ' steps each time.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921157), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap05() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921178), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap06() As System.Drawing.Bitmap
        Get
            ' The culture argument is the shared field, so a ResourceCulture change made on one
            ' thread affects this lookup on every thread.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921196), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap07() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921215), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap08() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921201), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap09() As System.Drawing.Bitmap
        Get
            ' Same shape as Bitmap01. Only the integer passed to ResolveString differs.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918920962), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap10() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918920979), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap11() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918920996), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap12() As System.Drawing.Bitmap
        Get
            ' If ResolveString throws for this integer, the exception propagates out of the getter
            ' with no image returned.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921012), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap13() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921032), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap14() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921053), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap15() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921070), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap16() As System.Drawing.Bitmap
        Get
            ' This follows the same lookup-then-cast order: the resolved name must exist and hold
            ' a Bitmap, or the result is Nothing or an InvalidCastException.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921056), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap17() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918921072), currentCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property Bitmap18() As System.Drawing.Bitmap
        Get
            ' The last property follows the same pattern. Adding another image means copying this
            ' getter with a new integer for StringResolver.
            Dim obj As Object = ResourceManager.GetObject(StringResolver.ResolveString(918919297), currentCulture)
            ' The cast does not copy anything itself; it returns whatever object GetObject
            ' produced, typed as Bitmap.
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

End Module
