Namespace My.Resources
    
    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module apiaccess
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  返回此类使用的缓存的 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("apiaccess", GetType(apiaccess).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  使用此强类型资源类，为所有资源查找
        '''  重写当前线程的 CurrentUICulture 属性。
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
        
        '''<summary>
        '''  查找类似 &lt;PF id=&quot;&quot;&gt;                &lt;sessionid&gt;SESSION_ID_PLACEHOLDER&lt;/sessionid&gt;                &lt;login&gt;yes&lt;/login&gt;                &lt;ysck id=&quot;3333&quot; name=&quot;总仓&quot; /&gt;                &lt;ysck id=&quot;20158&quot; name=&quot;3楼&quot; /&gt;                &lt;ysck id=&quot;20159&quot; name=&quot;21楼&quot; /&gt;                &lt;ysck id=&quot;20160&quot; name=&quot;韩国&quot; /&gt;                &lt;data_time&gt;0000-00-00 00:00:00&lt;/data_time&gt;                &lt;data_count&gt;0&lt;/data_count&gt;            &lt;/PF&gt; 的本地化字符串。
        '''</summary>
        Friend ReadOnly Property apiaccess() As String
            Get
                Return ResourceManager.GetString("apiaccess", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
