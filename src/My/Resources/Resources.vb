' Gives typed access to the images and icons embedded in this assembly under the base name set in
' ResourceManager. Every image or icon property asks the one shared ResourceManager for a single
' key, passes the culture held in Culture, and casts the result to Bitmap or Icon. The manager is
' built on first use and then reused for every later lookup. The only order that matters is that
' Culture must be set before a property is read, because it decides which localized set that
' lookup prefers.
Imports System.ComponentModel

Namespace My.Resources

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over these members. HideModuleName lets callers
    ''' write My.Resources.disk without naming the module.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Cache for the manager. It stays Nothing until ResourceManager is first read, and every
        ''' getter below goes through that property, never this field directly.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Nothing by default. ResourceManager treats a Nothing culture as the current thread's UI
        ''' culture, so lookups follow the user's settings until Culture is assigned.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Lazy creation: the manager is built only on the first read, and later reads
                ' return the cached instance.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the embedded .resources name in the assembly that
                    ' holds this module. If it does not match, every GetObject call below throws
                    ' MissingManifestResourceException rather than returning Nothing.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <EditorBrowsable(EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Returns whatever was last assigned, or Nothing if no culture was set.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' A new value only affects lookups made after it is set. Bitmaps and icons that
                ' were already returned keep the culture they were loaded with.
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                ' The key string must match the resource key exactly. For an unknown key GetObject
                ' returns Nothing, and the cast on the next line passes Nothing through to the
                ' caller.
                Dim obj As Object = ResourceManager.GetObject("disk", resourceCulture)
                ' If the stored object is not a Bitmap, CType throws InvalidCastException instead
                ' of returning Nothing.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DranoRo__Ltd_RGB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DranoRo__Ltd_RGB", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MISC131() As System.Drawing.Icon
            Get
                ' The icon properties follow the same lookup, but cast to System.Drawing.Icon. An
                ' entry stored as a bitmap under this key would make the cast fail.
                Dim obj As Object = ResourceManager.GetObject("MISC131", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property MISC151() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("MISC151", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property RsCom1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("RsCom1", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property GRAPH15() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("GRAPH15", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property application() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("application", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property aff_data004() As System.Drawing.Bitmap
            Get
                ' The key here and in every getter is the property name itself, so renaming a
                ' resource means changing both the property and this string.
                Dim obj As Object = ResourceManager.GetObject("aff_data004", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_connect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bullet_connect", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property column_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("column_right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_pause_blue() As System.Drawing.Bitmap
            Get
                ' Each getter performs a fresh GetObject call on every read. Callers that need the
                ' image repeatedly can keep the returned value themselves.
                Dim obj As Object = ResourceManager.GetObject("control_pause_blue", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_play() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("control_play", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_play_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("control_play_blue", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("control_stop", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_stop_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("control_stop_blue", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disconnect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("disconnect", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_vertical_document() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_vertical_document", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_vertical_open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_vertical_open", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property layer_redraw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("layer_redraw", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                ' The getter ends the same way as all the others: Nothing for a missing key, an
                ' exception for a wrong type.
                Dim obj As Object = ResourceManager.GetObject("printer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
