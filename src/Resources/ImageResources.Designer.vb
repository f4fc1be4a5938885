Option Strict On
Option Explicit On

Imports System

Namespace Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module ImageResources

        Private resourceMan As Object

        Private resourceCulture As Object

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.Resources.BlankResourceManager(CStr(GetResourceString(196)), GetType(ImageResources).Assembly)
                    resourceMan = temp
                End If
                Return CType(resourceMan, Global.System.Resources.ResourceManager)
            End Get
        End Property

        '''<summary>
        '''  Returns the culture used for all resource lookups of this class.
        '''</summary>
        Friend Function GetCulture() As Global.System.Globalization.CultureInfo
            Return CType(resourceCulture, Global.System.Globalization.CultureInfo)
        End Function

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        Friend Sub SetCulture(ByVal value As Object)
            resourceCulture = value
        End Sub

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon230() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(230)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon252() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(252)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon274() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(274)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Background2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(296)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon322() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(322)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon352() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(352)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon384() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(384)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon416() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(416)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon448() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(448)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon480() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(480)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon510() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(510)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon540() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(540)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon570() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(570)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon588() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(588)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon606() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(606)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon624() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(624)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon642() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(642)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon660() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(660)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon678() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(678)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon690() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(690)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon704() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(704)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon728() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(728)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon752() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(752)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon776() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(776)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon788() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(788)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon814() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(814)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon828() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(828)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon842() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(842)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon856() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(856)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon872() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(872)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon888() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(888)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon904() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(904)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon946() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(946)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon988() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(988)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1030() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1030)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1042() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1042)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1076() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1076)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1110() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1110)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1144() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1144)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1180() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1180)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1216() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1216)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1252() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1252)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1264() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1264)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1276() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1276)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1294() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1294)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1316() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1316)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1342() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1342)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1368() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1368)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1394() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1394)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1418() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1418)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1442() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1442)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 下划线() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1466)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1476() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1476)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1486() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1486)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1496() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1496)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 中间对齐() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1506)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 倾斜() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1518)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1526() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1526)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1538() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1538)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1550() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1550)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1562() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1562)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1578() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1578)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1588() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1588)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1598() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1598)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1608() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1608)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1618() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1618)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1628() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1628)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 加粗() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1638)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 右对齐() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1646)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1656() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1656)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1666() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1666)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1680() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1680)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1688() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1688)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1696() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1696)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1708() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1708)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1720() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1720)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1732() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1732)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1742() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1742)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1752() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1752)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1762() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1762)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1770() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1770)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1780() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1780)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1792() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1792)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 左对齐() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1804)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1814() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1814)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1824() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1824)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1840() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1840)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1856() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1856)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1872() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1872)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1900() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1900)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1926() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1926)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1940() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1940)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1954() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1954)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1968() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1968)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1982() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1982)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon1992() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(1992)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2002() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2002)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2012() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2012)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2030() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2030)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2046() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2046)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2056() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2056)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2066() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2066)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2076() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2076)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2090() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2090)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2104() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2104)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2118() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2118)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2132() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2132)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2146() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2146)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2160() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2160)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2174() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2174)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2186() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2186)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2200() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2200)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2216() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2216)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2232() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2232)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2246() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2246)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2260() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2260)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2274() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2274)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2284() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2284)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2294() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2294)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 淘货挖掘机() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2304)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2318() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2318)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2334() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2334)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2350() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2350)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2372() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2372)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2392() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2392)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2410() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2410)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2426() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2426)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2438() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2438)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2456() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2456)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2480() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2480)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2490() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2490)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2500() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2500)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2510() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2510)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2524() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2524)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2538() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2538)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2552() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2552)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2570() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2570)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2586() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2586)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2598() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2598)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2620() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2620)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2642() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2642)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2664() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2664)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2684() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2684)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2704() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2704)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2724() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2724)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2744() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2744)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2764() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2764)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2784() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2784)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2806() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2806)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2828() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2828)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2850() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2850)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2874() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2874)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2898() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2898)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2922() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2922)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2942() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2942)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2962() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2962)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon2982() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(2982)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3006() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3006)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3030() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3030)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3054() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3054)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3074() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3074)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3094() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3094)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3114() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3114)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3128() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3128)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3142() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3142)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3156() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3156)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3166() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3166)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3176() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3176)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3186() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3186)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3198() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3198)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3212() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3212)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3222() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3222)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3232() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3232)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3246() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3246)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3260() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3260)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3278() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3278)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3300() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3300)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3318() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3318)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3336() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3336)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3342() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3342)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3350() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3350)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3358() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3358)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3366() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3366)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3378() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3378)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3390() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3390)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Function GetIcon3402() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(CStr(GetResourceString(3402)), CType(resourceCulture, Global.System.Globalization.CultureInfo))
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        Friend Function GetResourceString(ByVal index As Integer) As Object
            Return ResourceTable.ResourceStrings.jsj(index)
        End Function
    End Module
End Namespace
