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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("IXMETRA.Resources", GetType(Resources).Assembly)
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
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property btn001() As String
            Get
                Return ResourceManager.GetString("btn001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn002() As String
            Get
                Return ResourceManager.GetString("btn002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn003() As String
            Get
                Return ResourceManager.GetString("btn003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn004() As String
            Get
                Return ResourceManager.GetString("btn004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn005() As String
            Get
                Return ResourceManager.GetString("btn005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn006() As String
            Get
                Return ResourceManager.GetString("btn006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn007() As String
            Get
                Return ResourceManager.GetString("btn007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn008() As String
            Get
                Return ResourceManager.GetString("btn008", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn009() As String
            Get
                Return ResourceManager.GetString("btn009", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn010() As String
            Get
                Return ResourceManager.GetString("btn010", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn011() As String
            Get
                Return ResourceManager.GetString("btn011", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn012() As String
            Get
                Return ResourceManager.GetString("btn012", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn013() As String
            Get
                Return ResourceManager.GetString("btn013", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn014() As String
            Get
                Return ResourceManager.GetString("btn014", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn015() As String
            Get
                Return ResourceManager.GetString("btn015", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn016() As String
            Get
                Return ResourceManager.GetString("btn016", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn017() As String
            Get
                Return ResourceManager.GetString("btn017", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn018() As String
            Get
                Return ResourceManager.GetString("btn018", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn019() As String
            Get
                Return ResourceManager.GetString("btn019", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn020() As String
            Get
                Return ResourceManager.GetString("btn020", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn021() As String
            Get
                Return ResourceManager.GetString("btn021", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn022() As String
            Get
                Return ResourceManager.GetString("btn022", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn023() As String
            Get
                Return ResourceManager.GetString("btn023", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn024() As String
            Get
                Return ResourceManager.GetString("btn024", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn025() As String
            Get
                Return ResourceManager.GetString("btn025", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn026() As String
            Get
                Return ResourceManager.GetString("btn026", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn027() As String
            Get
                Return ResourceManager.GetString("btn027", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn028() As String
            Get
                Return ResourceManager.GetString("btn028", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn029() As String
            Get
                Return ResourceManager.GetString("btn029", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn030() As String
            Get
                Return ResourceManager.GetString("btn030", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btn031() As String
            Get
                Return ResourceManager.GetString("btn031", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp001() As String
            Get
                Return ResourceManager.GetString("Crrp001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp002() As String
            Get
                Return ResourceManager.GetString("Crrp002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp003() As String
            Get
                Return ResourceManager.GetString("Crrp003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp004() As String
            Get
                Return ResourceManager.GetString("Crrp004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp005() As String
            Get
                Return ResourceManager.GetString("Crrp005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp006() As String
            Get
                Return ResourceManager.GetString("Crrp006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp007() As String
            Get
                Return ResourceManager.GetString("Crrp007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp008() As String
            Get
                Return ResourceManager.GetString("Crrp008", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp009() As String
            Get
                Return ResourceManager.GetString("Crrp009", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Crrp010() As String
            Get
                Return ResourceManager.GetString("Crrp010", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg001() As String
            Get
                Return ResourceManager.GetString("msg001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg002() As String
            Get
                Return ResourceManager.GetString("msg002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg003() As String
            Get
                Return ResourceManager.GetString("msg003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg004() As String
            Get
                Return ResourceManager.GetString("msg004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg005() As String
            Get
                Return ResourceManager.GetString("msg005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg006() As String
            Get
                Return ResourceManager.GetString("msg006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg007() As String
            Get
                Return ResourceManager.GetString("msg007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg008() As String
            Get
                Return ResourceManager.GetString("msg008", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg009() As String
            Get
                Return ResourceManager.GetString("msg009", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg010() As String
            Get
                Return ResourceManager.GetString("msg010", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg011() As String
            Get
                Return ResourceManager.GetString("msg011", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg013() As String
            Get
                Return ResourceManager.GetString("msg013", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg014() As String
            Get
                Return ResourceManager.GetString("msg014", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg015() As String
            Get
                Return ResourceManager.GetString("msg015", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg017() As String
            Get
                Return ResourceManager.GetString("msg017", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg018() As String
            Get
                Return ResourceManager.GetString("msg018", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg019() As String
            Get
                Return ResourceManager.GetString("msg019", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg020() As String
            Get
                Return ResourceManager.GetString("msg020", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg021() As String
            Get
                Return ResourceManager.GetString("msg021", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg022() As String
            Get
                Return ResourceManager.GetString("msg022", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg023() As String
            Get
                Return ResourceManager.GetString("msg023", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg025() As String
            Get
                Return ResourceManager.GetString("msg025", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg028() As String
            Get
                Return ResourceManager.GetString("msg028", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg029() As String
            Get
                Return ResourceManager.GetString("msg029", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg030() As String
            Get
                Return ResourceManager.GetString("msg030", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg032() As String
            Get
                Return ResourceManager.GetString("msg032", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg033() As String
            Get
                Return ResourceManager.GetString("msg033", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg034() As String
            Get
                Return ResourceManager.GetString("msg034", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg035() As String
            Get
                Return ResourceManager.GetString("msg035", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg036() As String
            Get
                Return ResourceManager.GetString("msg036", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg037() As String
            Get
                Return ResourceManager.GetString("msg037", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg050() As String
            Get
                Return ResourceManager.GetString("msg050", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg051() As String
            Get
                Return ResourceManager.GetString("msg051", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg052() As String
            Get
                Return ResourceManager.GetString("msg052", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg053() As String
            Get
                Return ResourceManager.GetString("msg053", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg054() As String
            Get
                Return ResourceManager.GetString("msg054", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg055() As String
            Get
                Return ResourceManager.GetString("msg055", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg060() As String
            Get
                Return ResourceManager.GetString("msg060", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg069() As String
            Get
                Return ResourceManager.GetString("msg069", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg070() As String
            Get
                Return ResourceManager.GetString("msg070", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg071() As String
            Get
                Return ResourceManager.GetString("msg071", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg072() As String
            Get
                Return ResourceManager.GetString("msg072", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg073() As String
            Get
                Return ResourceManager.GetString("msg073", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg074() As String
            Get
                Return ResourceManager.GetString("msg074", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg075() As String
            Get
                Return ResourceManager.GetString("msg075", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg076() As String
            Get
                Return ResourceManager.GetString("msg076", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg077() As String
            Get
                Return ResourceManager.GetString("msg077", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg082() As String
            Get
                Return ResourceManager.GetString("msg082", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg086() As String
            Get
                Return ResourceManager.GetString("msg086", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg087() As String
            Get
                Return ResourceManager.GetString("msg087", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg088() As String
            Get
                Return ResourceManager.GetString("msg088", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg091() As String
            Get
                Return ResourceManager.GetString("msg091", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg092() As String
            Get
                Return ResourceManager.GetString("msg092", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg093() As String
            Get
                Return ResourceManager.GetString("msg093", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg095() As String
            Get
                Return ResourceManager.GetString("msg095", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg096() As String
            Get
                Return ResourceManager.GetString("msg096", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg097() As String
            Get
                Return ResourceManager.GetString("msg097", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg100() As String
            Get
                Return ResourceManager.GetString("msg100", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg101() As String
            Get
                Return ResourceManager.GetString("msg101", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg102() As String
            Get
                Return ResourceManager.GetString("msg102", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg103() As String
            Get
                Return ResourceManager.GetString("msg103", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg104() As String
            Get
                Return ResourceManager.GetString("msg104", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg105() As String
            Get
                Return ResourceManager.GetString("msg105", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg106() As String
            Get
                Return ResourceManager.GetString("msg106", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg107() As String
            Get
                Return ResourceManager.GetString("msg107", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg108() As String
            Get
                Return ResourceManager.GetString("msg108", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg109() As String
            Get
                Return ResourceManager.GetString("msg109", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg110() As String
            Get
                Return ResourceManager.GetString("msg110", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg115() As String
            Get
                Return ResourceManager.GetString("msg115", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg116() As String
            Get
                Return ResourceManager.GetString("msg116", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg117() As String
            Get
                Return ResourceManager.GetString("msg117", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg118() As String
            Get
                Return ResourceManager.GetString("msg118", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg119() As String
            Get
                Return ResourceManager.GetString("msg119", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg130() As String
            Get
                Return ResourceManager.GetString("msg130", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg131() As String
            Get
                Return ResourceManager.GetString("msg131", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg132() As String
            Get
                Return ResourceManager.GetString("msg132", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg133() As String
            Get
                Return ResourceManager.GetString("msg133", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg134() As String
            Get
                Return ResourceManager.GetString("msg134", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg135() As String
            Get
                Return ResourceManager.GetString("msg135", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg136() As String
            Get
                Return ResourceManager.GetString("msg136", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg137() As String
            Get
                Return ResourceManager.GetString("msg137", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg138() As String
            Get
                Return ResourceManager.GetString("msg138", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg139() As String
            Get
                Return ResourceManager.GetString("msg139", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg140() As String
            Get
                Return ResourceManager.GetString("msg140", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg141() As String
            Get
                Return ResourceManager.GetString("msg141", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg142() As String
            Get
                Return ResourceManager.GetString("msg142", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg148() As String
            Get
                Return ResourceManager.GetString("msg148", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg193() As String
            Get
                Return ResourceManager.GetString("msg193", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg194() As String
            Get
                Return ResourceManager.GetString("msg194", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg195() As String
            Get
                Return ResourceManager.GetString("msg195", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg196() As String
            Get
                Return ResourceManager.GetString("msg196", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg197() As String
            Get
                Return ResourceManager.GetString("msg197", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg198() As String
            Get
                Return ResourceManager.GetString("msg198", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg200() As String
            Get
                Return ResourceManager.GetString("msg200", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg201() As String
            Get
                Return ResourceManager.GetString("msg201", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg202() As String
            Get
                Return ResourceManager.GetString("msg202", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg203() As String
            Get
                Return ResourceManager.GetString("msg203", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg204() As String
            Get
                Return ResourceManager.GetString("msg204", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg205() As String
            Get
                Return ResourceManager.GetString("msg205", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg206() As String
            Get
                Return ResourceManager.GetString("msg206", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg207() As String
            Get
                Return ResourceManager.GetString("msg207", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg208() As String
            Get
                Return ResourceManager.GetString("msg208", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg209() As String
            Get
                Return ResourceManager.GetString("msg209", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg210() As String
            Get
                Return ResourceManager.GetString("msg210", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg211() As String
            Get
                Return ResourceManager.GetString("msg211", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg220() As String
            Get
                Return ResourceManager.GetString("msg220", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg221() As String
            Get
                Return ResourceManager.GetString("msg221", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg226() As String
            Get
                Return ResourceManager.GetString("msg226", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg227() As String
            Get
                Return ResourceManager.GetString("msg227", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg228() As String
            Get
                Return ResourceManager.GetString("msg228", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg229() As String
            Get
                Return ResourceManager.GetString("msg229", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg230() As String
            Get
                Return ResourceManager.GetString("msg230", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg231() As String
            Get
                Return ResourceManager.GetString("msg231", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg232() As String
            Get
                Return ResourceManager.GetString("msg232", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg242() As String
            Get
                Return ResourceManager.GetString("msg242", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg243() As String
            Get
                Return ResourceManager.GetString("msg243", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg244() As String
            Get
                Return ResourceManager.GetString("msg244", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg245() As String
            Get
                Return ResourceManager.GetString("msg245", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg246() As String
            Get
                Return ResourceManager.GetString("msg246", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg247() As String
            Get
                Return ResourceManager.GetString("msg247", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg248() As String
            Get
                Return ResourceManager.GetString("msg248", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg249() As String
            Get
                Return ResourceManager.GetString("msg249", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg250() As String
            Get
                Return ResourceManager.GetString("msg250", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg251() As String
            Get
                Return ResourceManager.GetString("msg251", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg254() As String
            Get
                Return ResourceManager.GetString("msg254", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg255() As String
            Get
                Return ResourceManager.GetString("msg255", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg270() As String
            Get
                Return ResourceManager.GetString("msg270", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg271() As String
            Get
                Return ResourceManager.GetString("msg271", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg272() As String
            Get
                Return ResourceManager.GetString("msg272", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg273() As String
            Get
                Return ResourceManager.GetString("msg273", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg274() As String
            Get
                Return ResourceManager.GetString("msg274", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg275() As String
            Get
                Return ResourceManager.GetString("msg275", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg276() As String
            Get
                Return ResourceManager.GetString("msg276", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg284() As String
            Get
                Return ResourceManager.GetString("msg284", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg285() As String
            Get
                Return ResourceManager.GetString("msg285", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg286() As String
            Get
                Return ResourceManager.GetString("msg286", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg287() As String
            Get
                Return ResourceManager.GetString("msg287", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg288() As String
            Get
                Return ResourceManager.GetString("msg288", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg302() As String
            Get
                Return ResourceManager.GetString("msg302", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg303() As String
            Get
                Return ResourceManager.GetString("msg303", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg304() As String
            Get
                Return ResourceManager.GetString("msg304", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg350() As String
            Get
                Return ResourceManager.GetString("msg350", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg351() As String
            Get
                Return ResourceManager.GetString("msg351", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg352() As String
            Get
                Return ResourceManager.GetString("msg352", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg353() As String
            Get
                Return ResourceManager.GetString("msg353", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg354() As String
            Get
                Return ResourceManager.GetString("msg354", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg355() As String
            Get
                Return ResourceManager.GetString("msg355", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg356() As String
            Get
                Return ResourceManager.GetString("msg356", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg357() As String
            Get
                Return ResourceManager.GetString("msg357", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg358() As String
            Get
                Return ResourceManager.GetString("msg358", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg359() As String
            Get
                Return ResourceManager.GetString("msg359", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg360() As String
            Get
                Return ResourceManager.GetString("msg360", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg361() As String
            Get
                Return ResourceManager.GetString("msg361", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg362() As String
            Get
                Return ResourceManager.GetString("msg362", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg363() As String
            Get
                Return ResourceManager.GetString("msg363", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg364() As String
            Get
                Return ResourceManager.GetString("msg364", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg365() As String
            Get
                Return ResourceManager.GetString("msg365", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg375() As String
            Get
                Return ResourceManager.GetString("msg375", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg376() As String
            Get
                Return ResourceManager.GetString("msg376", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg377() As String
            Get
                Return ResourceManager.GetString("msg377", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg378() As String
            Get
                Return ResourceManager.GetString("msg378", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg379() As String
            Get
                Return ResourceManager.GetString("msg379", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg380() As String
            Get
                Return ResourceManager.GetString("msg380", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg381() As String
            Get
                Return ResourceManager.GetString("msg381", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg382() As String
            Get
                Return ResourceManager.GetString("msg382", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg383() As String
            Get
                Return ResourceManager.GetString("msg383", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg384() As String
            Get
                Return ResourceManager.GetString("msg384", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg385() As String
            Get
                Return ResourceManager.GetString("msg385", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg386() As String
            Get
                Return ResourceManager.GetString("msg386", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg387() As String
            Get
                Return ResourceManager.GetString("msg387", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg388() As String
            Get
                Return ResourceManager.GetString("msg388", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg389() As String
            Get
                Return ResourceManager.GetString("msg389", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg390() As String
            Get
                Return ResourceManager.GetString("msg390", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg391() As String
            Get
                Return ResourceManager.GetString("msg391", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg392() As String
            Get
                Return ResourceManager.GetString("msg392", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg393() As String
            Get
                Return ResourceManager.GetString("msg393", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg394() As String
            Get
                Return ResourceManager.GetString("msg394", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg395() As String
            Get
                Return ResourceManager.GetString("msg395", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg396() As String
            Get
                Return ResourceManager.GetString("msg396", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg397() As String
            Get
                Return ResourceManager.GetString("msg397", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg398() As String
            Get
                Return ResourceManager.GetString("msg398", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg399() As String
            Get
                Return ResourceManager.GetString("msg399", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg400() As String
            Get
                Return ResourceManager.GetString("msg400", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg401() As String
            Get
                Return ResourceManager.GetString("msg401", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg402() As String
            Get
                Return ResourceManager.GetString("msg402", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg403() As String
            Get
                Return ResourceManager.GetString("msg403", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg404() As String
            Get
                Return ResourceManager.GetString("msg404", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg405() As String
            Get
                Return ResourceManager.GetString("msg405", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg406() As String
            Get
                Return ResourceManager.GetString("msg406", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg407() As String
            Get
                Return ResourceManager.GetString("msg407", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg408() As String
            Get
                Return ResourceManager.GetString("msg408", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg409() As String
            Get
                Return ResourceManager.GetString("msg409", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg410() As String
            Get
                Return ResourceManager.GetString("msg410", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg411() As String
            Get
                Return ResourceManager.GetString("msg411", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg412() As String
            Get
                Return ResourceManager.GetString("msg412", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg413() As String
            Get
                Return ResourceManager.GetString("msg413", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg414() As String
            Get
                Return ResourceManager.GetString("msg414", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg415() As String
            Get
                Return ResourceManager.GetString("msg415", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg416() As String
            Get
                Return ResourceManager.GetString("msg416", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg417() As String
            Get
                Return ResourceManager.GetString("msg417", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg418() As String
            Get
                Return ResourceManager.GetString("msg418", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg419() As String
            Get
                Return ResourceManager.GetString("msg419", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg420() As String
            Get
                Return ResourceManager.GetString("msg420", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg421() As String
            Get
                Return ResourceManager.GetString("msg421", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg422() As String
            Get
                Return ResourceManager.GetString("msg422", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg423() As String
            Get
                Return ResourceManager.GetString("msg423", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg424() As String
            Get
                Return ResourceManager.GetString("msg424", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg425() As String
            Get
                Return ResourceManager.GetString("msg425", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg426() As String
            Get
                Return ResourceManager.GetString("msg426", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg427() As String
            Get
                Return ResourceManager.GetString("msg427", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg428() As String
            Get
                Return ResourceManager.GetString("msg428", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg429() As String
            Get
                Return ResourceManager.GetString("msg429", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg430() As String
            Get
                Return ResourceManager.GetString("msg430", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg431() As String
            Get
                Return ResourceManager.GetString("msg431", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg432() As String
            Get
                Return ResourceManager.GetString("msg432", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg433() As String
            Get
                Return ResourceManager.GetString("msg433", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg434() As String
            Get
                Return ResourceManager.GetString("msg434", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg435() As String
            Get
                Return ResourceManager.GetString("msg435", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg436() As String
            Get
                Return ResourceManager.GetString("msg436", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg437() As String
            Get
                Return ResourceManager.GetString("msg437", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg438() As String
            Get
                Return ResourceManager.GetString("msg438", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg439() As String
            Get
                Return ResourceManager.GetString("msg439", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg440() As String
            Get
                Return ResourceManager.GetString("msg440", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg441() As String
            Get
                Return ResourceManager.GetString("msg441", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg442() As String
            Get
                Return ResourceManager.GetString("msg442", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg443() As String
            Get
                Return ResourceManager.GetString("msg443", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg444() As String
            Get
                Return ResourceManager.GetString("msg444", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SE", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property srenge0() As String
            Get
                Return ResourceManager.GetString("srenge0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge1() As String
            Get
                Return ResourceManager.GetString("srenge1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge10() As String
            Get
                Return ResourceManager.GetString("srenge10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge11() As String
            Get
                Return ResourceManager.GetString("srenge11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge12() As String
            Get
                Return ResourceManager.GetString("srenge12", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge13() As String
            Get
                Return ResourceManager.GetString("srenge13", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge14() As String
            Get
                Return ResourceManager.GetString("srenge14", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge15() As String
            Get
                Return ResourceManager.GetString("srenge15", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge16() As String
            Get
                Return ResourceManager.GetString("srenge16", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge17() As String
            Get
                Return ResourceManager.GetString("srenge17", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge18() As String
            Get
                Return ResourceManager.GetString("srenge18", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge19() As String
            Get
                Return ResourceManager.GetString("srenge19", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge2() As String
            Get
                Return ResourceManager.GetString("srenge2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge20() As String
            Get
                Return ResourceManager.GetString("srenge20", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge21() As String
            Get
                Return ResourceManager.GetString("srenge21", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge22() As String
            Get
                Return ResourceManager.GetString("srenge22", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge23() As String
            Get
                Return ResourceManager.GetString("srenge23", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge24() As String
            Get
                Return ResourceManager.GetString("srenge24", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge25() As String
            Get
                Return ResourceManager.GetString("srenge25", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge26() As String
            Get
                Return ResourceManager.GetString("srenge26", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge27() As String
            Get
                Return ResourceManager.GetString("srenge27", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge28() As String
            Get
                Return ResourceManager.GetString("srenge28", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge29() As String
            Get
                Return ResourceManager.GetString("srenge29", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge3() As String
            Get
                Return ResourceManager.GetString("srenge3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge30() As String
            Get
                Return ResourceManager.GetString("srenge30", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge31() As String
            Get
                Return ResourceManager.GetString("srenge31", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge32() As String
            Get
                Return ResourceManager.GetString("srenge32", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge33() As String
            Get
                Return ResourceManager.GetString("srenge33", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge34() As String
            Get
                Return ResourceManager.GetString("srenge34", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge35() As String
            Get
                Return ResourceManager.GetString("srenge35", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge36() As String
            Get
                Return ResourceManager.GetString("srenge36", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge37() As String
            Get
                Return ResourceManager.GetString("srenge37", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge38() As String
            Get
                Return ResourceManager.GetString("srenge38", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge39() As String
            Get
                Return ResourceManager.GetString("srenge39", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge4() As String
            Get
                Return ResourceManager.GetString("srenge4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge40() As String
            Get
                Return ResourceManager.GetString("srenge40", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge41() As String
            Get
                Return ResourceManager.GetString("srenge41", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge42() As String
            Get
                Return ResourceManager.GetString("srenge42", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge43() As String
            Get
                Return ResourceManager.GetString("srenge43", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge44() As String
            Get
                Return ResourceManager.GetString("srenge44", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge45() As String
            Get
                Return ResourceManager.GetString("srenge45", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge46() As String
            Get
                Return ResourceManager.GetString("srenge46", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge47() As String
            Get
                Return ResourceManager.GetString("srenge47", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge48() As String
            Get
                Return ResourceManager.GetString("srenge48", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge49() As String
            Get
                Return ResourceManager.GetString("srenge49", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge5() As String
            Get
                Return ResourceManager.GetString("srenge5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge50() As String
            Get
                Return ResourceManager.GetString("srenge50", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge51() As String
            Get
                Return ResourceManager.GetString("srenge51", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge6() As String
            Get
                Return ResourceManager.GetString("srenge6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge7() As String
            Get
                Return ResourceManager.GetString("srenge7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge8() As String
            Get
                Return ResourceManager.GetString("srenge8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property srenge9() As String
            Get
                Return ResourceManager.GetString("srenge9", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
