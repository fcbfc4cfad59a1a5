' Exposes the program's embedded resources as typed read-only properties. One ResourceManager is
' created on first use over the "TudouDown.Resources" set in this assembly. Every property asks it
' for one named entry and passes the shared Culture value. Most entries are strings read with
' GetString; Ft is read with GetObject and cast to a Bitmap. Values are never cached, so each read
' does a fresh lookup and sees any Culture set before it.
Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Created by the ResourceManager property on first access and then reused for the life of
        ''' the process; stays Nothing until the first resource read.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Nothing by default, which makes ResourceManager fall back to the current thread's
        ''' CurrentUICulture on each lookup.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Only the first access creates the manager; later accesses skip this block and
                ' return the same instance.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the embedded resource's full name; if no resource
                    ' set exists for any culture, lookups throw MissingManifestResourceException
                    ' instead of returning Nothing.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TudouDown.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' Affects every later property read, since each getter passes resourceCulture;
                ' setting Nothing restores the use of CurrentUICulture.
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property ddname1() As String
            Get
                ' GetString returns Nothing for an absent key, so a missing entry reaches callers
                ' as Nothing rather than an exception; the key read is this literal, not the
                ' property name.
                Return ResourceManager.GetString("ddname1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ddname2() As String
            Get
                Return ResourceManager.GetString("ddname2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ddnamex1() As String
            Get
                Return ResourceManager.GetString("ddnamex1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ddnamex2() As String
            Get
                Return ResourceManager.GetString("ddnamex2", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The doudan* entries come in 1/2 pairs, and the search form passes each pair together to
        ''' GetKey, the 1 entry first and the 2 entry second.
        ''' </summary>
        Friend ReadOnly Property doudancj1() As String
            Get
                Return ResourceManager.GetString("doudancj1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property doudancj2() As String
            Get
                Return ResourceManager.GetString("doudancj2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property doudanname1() As String
            Get
                Return ResourceManager.GetString("doudanname1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property doudanname2() As String
            Get
                Return ResourceManager.GetString("doudanname2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property doudanurl1() As String
            Get
                Return ResourceManager.GetString("doudanurl1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property doudanurl2() As String
            Get
                Return ResourceManager.GetString("doudanurl2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Ft() As System.Drawing.Bitmap
            Get
                ' A missing entry gives Nothing, which CType passes through; an entry holding
                ' anything other than a Bitmap makes CType throw InvalidCastException.
                Dim obj As Object = ResourceManager.GetObject("Ft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property name1() As String
            Get
                Return ResourceManager.GetString("name1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name2() As String
            Get
                Return ResourceManager.GetString("name2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rm1() As String
            Get
                Return ResourceManager.GetString("rm1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rm2() As String
            Get
                Return ResourceManager.GetString("rm2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rmn1() As String
            Get
                Return ResourceManager.GetString("rmn1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rmn2() As String
            Get
                Return ResourceManager.GetString("rmn2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rmp1() As String
            Get
                Return ResourceManager.GetString("rmp1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property rmp2() As String
            Get
                Return ResourceManager.GetString("rmp2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ulrpage1() As String
            Get
                ' Reads the entry keyed exactly "ulrpage1", while its partner below is keyed
                ' "urlpage2", so the two keys do not share one stem.
                Return ResourceManager.GetString("ulrpage1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property url1() As String
            Get
                Return ResourceManager.GetString("url1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property url2() As String
            Get
                Return ResourceManager.GetString("url2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property urlpage2() As String
            Get
                Return ResourceManager.GetString("urlpage2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property x1() As String
            Get
                ' Like every getter here, this repeats the full lookup on each call.
                Return ResourceManager.GetString("x1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property x2() As String
            Get
                Return ResourceManager.GetString("x2", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
