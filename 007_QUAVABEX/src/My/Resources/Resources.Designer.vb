Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("QUAVABEX.Resources", GetType(Resources).Assembly)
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
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property a1_switchscreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a1_switchscreen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property a1_touchscreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("a1_touchscreen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property datepicker() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("datepicker", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ico101() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico101", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo96_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo96_blue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to window.addEventListener(&quot;wheel&quot;, function (e) {
        '''  if (e.ctrlKey)
        '''    e.preventDefault();
        '''}, {
        '''  passive: false
        '''});
        '''
        '''document.onkeydown = function (e) {
        '''  if (
        '''    (e.ctrlKey || e.metaKey) &amp;&amp;
        '''    (e.code == &quot;Minus&quot; || e.code == &quot;Equal&quot; || e.code == &quot;Digit0&quot;)
        '''  ) {
        '''    e.preventDefault();
        '''  }
        '''};.
        '''</summary>
        Friend ReadOnly Property NoZoomJS() As String
            Get
                Return ResourceManager.GetString("NoZoomJS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property oamobile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("oamobile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to // ropeReset.js
        '''function ropeReset() {
        '''  // zap inline height for script-generated blocks
        '''  var blocks = document.querySelectorAll(&apos;[data-block-key],[data-content-field]&apos;);
        '''  for (var i = 0; i &lt; blocks.length; i++) {
        '''      var block = blocks[i];
        '''      block.style.height = &quot;&quot;;
        '''  }
        '''
        '''  // tween our iframe to the measured height of the inner content.
        '''  var iframes = document.querySelectorAll(&apos;iframe&apos;);
        '''  for (var i = 0; i &lt; iframes.length; i++) {
        '''      var iframe = iframes[i];
        '''
        '''      if (iframe &amp;&amp; &quot;contentWindow&quot; in iframe &amp;&amp; iframe.contentWindow &amp;&amp; &quot;document&quot; in iframe.contentWin [rest of string was truncated]&quot;;.
        '''</summary>
        Friend ReadOnly Property reset() As String
            Get
                Return ResourceManager.GetString("reset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_category() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_category", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_newallday() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_newallday", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_newappt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_newappt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_newtask() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_newtask", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_pb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_pb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_print", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_sendinbox() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_sendinbox", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_showinbox() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_showinbox", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_viewday() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_viewday", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_viewmonth() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_viewmonth", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_viewweek() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_viewweek", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property t_viewyear() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("t_viewyear", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
