' Exposes a set of embedded images and one string through read-only properties, each of which
' fetches a named entry from a single ResourceManager that is built lazily. Manager creates that
' ResourceManager on its first read, using a base name from
' Localization.ResourceStrings.GetString(0) and the assembly that holds this module. It keeps the
' instance in resourceMan for all later reads. Every property passes a key, taken from
' Localization.ResourceStrings.GetString with its own fixed index, together with the shared
' resourceCulture, which SetCulture replaces and GetCulture reads back. The Bitmap properties cast
' the returned object with CType, while GetText asks the manager for a string instead.
Namespace AppResources

    ''' <summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module ImageResources
        ''' <summary>
        ''' Holds the one ResourceManager shared by every property. It stays Nothing until Manager
        ''' is first read, and the only assignment in this module happens while it is still Nothing,
        ''' so the base name and assembly chosen on that first read apply to every later lookup.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Culture passed to every lookup. It is typed as Object, so SetCulture accepts any value,
        ''' and it starts as Nothing, which makes ResourceManager use the calling thread's current
        ''' UI culture. The value is converted to CultureInfo only when GetCulture runs or a lookup
        ''' passes it on, so a value of another type is rejected only at that point, with an
        ''' InvalidCastException.
        ''' </summary>
        Private resourceCulture As Object

        '''<summary>
        '''  返回此类使用的缓存的 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property Manager() As Global.System.Resources.ResourceManager
            Get
                ' ReferenceEquals against Nothing tests the field itself, so the manager is built
                ' on the first read and every later read goes straight to the return. For example,
                ' the first call to GetImage001 creates it and a following call to GetText reuses
                ' it.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name for the resource set comes from
                    ' Localization.ResourceStrings.GetString(0), and the assembly is the one that
                    ' contains this module, so the resources must be embedded there under that
                    ' base name. If none can be found, the later GetObject or GetString call
                    ' raises MissingManifestResourceException, not this constructor.
                    Dim 临时 As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(Localization.ResourceStrings.GetString(0), GetType(ImageResources).Assembly)
                    ' Building into a local first means resourceMan only ever holds a fully
                    ' constructed manager. If the constructor throws, the field stays Nothing and
                    ' the next read of Manager tries again.
                    resourceMan = 临时
                End If
                ' Returns the cached instance. A caller that uses it directly looks resources up
                ' by name and does not get resourceCulture unless it passes that culture itself.
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  返回为所有资源查找使用的区域性。
        '''</summary>
        Friend Function GetCulture() As Global.System.Globalization.CultureInfo
            ' CType converts the stored Object back to CultureInfo. Nothing gives Nothing and a
            ' CultureInfo comes back as is, but any other type stored through SetCulture throws
            ' InvalidCastException here.
            Return CType(resourceCulture, Global.System.Globalization.CultureInfo)
        End Function

        '''<summary>
        '''  设置为所有资源查找使用的区域性。
        '''</summary>
        Friend Sub SetCulture(ByVal value As Object)
            ' No check or conversion happens here. The new value takes effect on the next property
            ' read in this module: a later GetImage001 read looks up its bitmap in this culture,
            ' and passing Nothing restores the current-UI-culture default.
            resourceCulture = value
        End Sub

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage001() As System.Drawing.Bitmap
            Get
                ' Reading Manager first makes sure the ResourceManager exists. GetObject then
                ' looks up the key from index 44 in resourceCulture, falls back through parent
                ' cultures to the neutral resources, and returns Nothing if no entry with that
                ' name exists anywhere.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(44), resourceCulture)
                ' CType on Nothing yields Nothing rather than throwing, so callers must allow for
                ' a missing image. An entry that exists but is not a Bitmap makes this cast throw
                ' InvalidCastException.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage002() As System.Drawing.Bitmap
            Get
                ' A fresh lookup happens on every read, since the getter keeps no copy of the
                ' result; the key comes from index 66.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(66), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage003() As System.Drawing.Bitmap
            Get
                ' Key from index 90. While resourceCulture is Nothing, the calling thread's
                ' current UI culture decides which localized copy is found.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(90), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage004() As System.Drawing.Bitmap
            Get
                ' Index 112 selects the key. The name is matched case-sensitively, which is
                ' GetObject's default behaviour.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(112), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage005() As System.Drawing.Bitmap
            Get
                ' Same lookup path as GetImage001, only with the key from index 134; pointing this
                ' at a different index changes which image every caller receives.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(134), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage006() As System.Drawing.Bitmap
            Get
                ' Key from index 154. When the active culture has no entry for it, the neutral
                ' resources supply it.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(154), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage007() As System.Drawing.Bitmap
            Get
                ' Index 184. A later SetCulture call changes the culture used here without any
                ' other step.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(184), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage008() As System.Drawing.Bitmap
            Get
                ' Key from index 208. If the resource set itself cannot be found, this call raises
                ' MissingManifestResourceException instead of returning Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(208), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage009() As System.Drawing.Bitmap
            Get
                ' Index 232 supplies the name. The value is fetched again on each read, so a
                ' caller that needs it repeatedly can keep its own reference.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(232), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage010() As System.Drawing.Bitmap
            Get
                ' Key from index 258, looked up in whatever culture SetCulture last stored.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(258), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage011() As System.Drawing.Bitmap
            Get
                ' Index 282. A resource stored under this name with a non-image type fails at the
                ' CType below rather than at this call.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(282), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage012() As System.Drawing.Bitmap
            Get
                ' Key from index 306. Reading this property before any other still works, because
                ' Manager builds the ResourceManager on demand.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(306), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage013() As System.Drawing.Bitmap
            Get
                ' Index 330 gives the name. An absent entry comes back as Nothing and passes
                ' through the cast unchanged.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(330), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage014() As System.Drawing.Bitmap
            Get
                ' Key from index 354. Lookups for all properties share the one ResourceManager
                ' held in resourceMan.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(354), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage015() As System.Drawing.Bitmap
            Get
                ' Index 376. The culture argument is converted from Object to CultureInfo at this
                ' call, so a value of the wrong type in resourceCulture throws here.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(376), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage016() As System.Drawing.Bitmap
            Get
                ' Key from index 398, resolved through the same culture fallback as the other
                ' images in this module.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(398), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage017() As System.Drawing.Bitmap
            Get
                ' Index 420. Nothing in this getter stores the result, so two reads in a row
                ' perform two lookups.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(420), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage018() As System.Drawing.Bitmap
            Get
                ' Key from index 442. If Localization.ResourceStrings.GetString returned Nothing,
                ' GetObject would throw ArgumentNullException for the null name.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(442), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage019() As System.Drawing.Bitmap
            Get
                ' Index 456 selects the entry. Callers receive Nothing rather than an exception
                ' when no culture holds it.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(456), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage020() As System.Drawing.Bitmap
            Get
                ' Key from index 482, looked up with the shared resourceCulture.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(482), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage021() As System.Drawing.Bitmap
            Get
                ' Index 500. Like its neighbours, this depends on the base name Manager takes from
                ' index 0, so changing that base name moves every lookup at once.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(500), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage022() As System.Drawing.Bitmap
            Get
                ' Key from index 522. The current UI culture applies until SetCulture stores
                ' something else.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(522), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage023() As System.Drawing.Bitmap
            Get
                ' Index 552. A missing name is not reported here; the property just yields
                ' Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(552), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage024() As System.Drawing.Bitmap
            Get
                ' Key from index 580, resolved against resourceCulture and then its parent
                ' cultures.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(580), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage025() As System.Drawing.Bitmap
            Get
                ' Index 608. Each read repeats both the name lookup through
                ' Localization.ResourceStrings.GetString and the resource lookup.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(608), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage026() As System.Drawing.Bitmap
            Get
                ' Key from index 652. Matching is case-sensitive, so the returned name must match
                ' the stored entry exactly.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(652), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage027() As System.Drawing.Bitmap
            Get
                ' Index 694. The first access to any property, this one included, triggers
                ' creation of the shared manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(694), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage028() As System.Drawing.Bitmap
            Get
                ' Key from index 716. The result depends on the culture in effect at the moment of
                ' the read, not the one in effect when the module was first used.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(716), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage029() As System.Drawing.Bitmap
            Get
                ' Index 744 names the entry. An entry of the wrong type fails in the cast that
                ' follows.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(744), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage030() As System.Drawing.Bitmap
            Get
                ' Key from index 774, looked up with the same manager and culture as GetImage001.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(774), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage031() As System.Drawing.Bitmap
            Get
                ' Index 800. A culture-specific entry, when present, is chosen over the neutral
                ' one.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(800), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage032() As System.Drawing.Bitmap
            Get
                ' Key from index 828. Nothing comes back when the name is in no resource set
                ' reachable through fallback.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(828), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage033() As System.Drawing.Bitmap
            Get
                ' Index 852. This getter has no side effect beyond the lazy creation done by
                ' Manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(852), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage034() As System.Drawing.Bitmap
            Get
                ' Key from index 886, fetched again on each read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(886), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage035() As System.Drawing.Bitmap
            Get
                ' Index 922. Switching culture through SetCulture affects this lookup from the
                ' next read on.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(922), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage036() As System.Drawing.Bitmap
            Get
                ' Key from index 950. A missing resource set raises
                ' MissingManifestResourceException at this call.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(950), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage037() As System.Drawing.Bitmap
            Get
                ' Index 974 supplies the resource name passed to GetObject.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(974), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage038() As System.Drawing.Bitmap
            Get
                ' Key from index 998. While resourceCulture is Nothing, the thread's current UI
                ' culture is used.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(998), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage039() As System.Drawing.Bitmap
            Get
                ' Index 1020. The returned object is cast, not converted, so only a Bitmap or
                ' Nothing gets through.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1020), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage040() As System.Drawing.Bitmap
            Get
                ' Key from index 1042, resolved by the shared manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1042), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage041() As System.Drawing.Bitmap
            Get
                ' Index 1070. Callers must handle Nothing for an absent entry.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1070), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage042() As System.Drawing.Bitmap
            Get
                ' Key from index 1094. A resourceCulture of the wrong type would throw here while
                ' the culture argument is converted.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1094), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage043() As System.Drawing.Bitmap
            Get
                ' Index 1126. The lookup follows the parent-culture fallback.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1126), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage044() As System.Drawing.Bitmap
            Get
                ' Key from index 1158. No result is kept between reads.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1158), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage045() As System.Drawing.Bitmap
            Get
                ' Index 1186 names the entry, and names are compared case-sensitively.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1186), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage046() As System.Drawing.Bitmap
            Get
                ' Key from index 1210, looked up in the culture last given to SetCulture.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1210), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage047() As System.Drawing.Bitmap
            Get
                ' Index 1234. Relies on the same base name and assembly fixed in Manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1234), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage048() As System.Drawing.Bitmap
            Get
                ' Key from index 1264. The result is Nothing when no entry exists.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1264), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage049() As System.Drawing.Bitmap
            Get
                ' Index 1300. A non-Bitmap entry under this name fails in the cast below.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1300), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage050() As System.Drawing.Bitmap
            Get
                ' Key from index 1336, fetched fresh on each property read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1336), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage051() As System.Drawing.Bitmap
            Get
                ' Index 1366. Culture-specific copies are chosen over the neutral resources.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1366), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage052() As System.Drawing.Bitmap
            Get
                ' Key from index 1390. The shared manager is created first if no earlier read has
                ' done so.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1390), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage053() As System.Drawing.Bitmap
            Get
                ' Index 1418, passed together with resourceCulture to GetObject.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1418), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage054() As System.Drawing.Bitmap
            Get
                ' Key from index 1450. The current UI culture applies while resourceCulture is
                ' Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1450), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage055() As System.Drawing.Bitmap
            Get
                ' Index 1482. An absent name yields Nothing rather than an error.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1482), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage056() As System.Drawing.Bitmap
            Get
                ' Key from index 1510, resolved with fallback through parent cultures.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1510), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage057() As System.Drawing.Bitmap
            Get
                ' Index 1538. Each read calls GetObject again.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1538), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage058() As System.Drawing.Bitmap
            Get
                ' Key from index 1574. An unavailable resource set raises
                ' MissingManifestResourceException here.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1574), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage059() As System.Drawing.Bitmap
            Get
                ' Index 1606 supplies the name, which must match exactly, including case.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1606), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage060() As System.Drawing.Bitmap
            Get
                ' Key from index 1638, using the culture held in resourceCulture at the time of
                ' the read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1638), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage061() As System.Drawing.Bitmap
            Get
                ' Index 1666. Entries of the wrong type fail at the cast below.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1666), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage062() As System.Drawing.Bitmap
            Get
                ' Key from index 1702. Callers should allow for Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1702), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage063() As System.Drawing.Bitmap
            Get
                ' Index 1738, looked up through the shared manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1738), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage064() As System.Drawing.Bitmap
            Get
                ' Key from index 1774. A SetCulture change takes effect here on the next read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1774), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage065() As System.Drawing.Bitmap
            Get
                ' Index 1810. The resource name is obtained afresh on every read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1810), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage066() As System.Drawing.Bitmap
            Get
                ' Key from index 1850. Fallback ends at the neutral resources.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1850), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage067() As System.Drawing.Bitmap
            Get
                ' Index 1866, passed to GetObject with the shared culture.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1866), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage068() As System.Drawing.Bitmap
            Get
                ' Key from index 1896. The result is Nothing when the entry is absent.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1896), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage069() As System.Drawing.Bitmap
            Get
                ' Index 1928. Nothing is cached in this getter.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1928), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage070() As System.Drawing.Bitmap
            Get
                ' Key from index 1960, resolved with the current UI culture while resourceCulture
                ' is Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1960), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage071() As System.Drawing.Bitmap
            Get
                ' Index 1992. A non-image entry here throws InvalidCastException in the cast.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(1992), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage072() As System.Drawing.Bitmap
            Get
                ' Key from index 2024, using the same manager and base name as every other
                ' property.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2024), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage073() As System.Drawing.Bitmap
            Get
                ' Index 2054. The lookup is case-sensitive.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2054), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage074() As System.Drawing.Bitmap
            Get
                ' Key from index 2084, with culture fallback applied.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2084), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage075() As System.Drawing.Bitmap
            Get
                ' Index 2114. The result may be Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2114), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage076() As System.Drawing.Bitmap
            Get
                ' Key from index 2142. The first read of any property in the module creates the
                ' manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2142), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage077() As System.Drawing.Bitmap
            Get
                ' Index 2170, looked up in the culture stored by SetCulture.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2170), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage078() As System.Drawing.Bitmap
            Get
                ' Key from index 2198, with a fresh lookup on each read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2198), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage079() As System.Drawing.Bitmap
            Get
                ' Index 2232. A missing resource set raises MissingManifestResourceException.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2232), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage080() As System.Drawing.Bitmap
            Get
                ' Key from index 2266, resolved with fallback.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2266), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage081() As System.Drawing.Bitmap
            Get
                ' Index 2300. The result is Nothing when no entry exists.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2300), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找类型为 String 的本地化字符串。
        '''</summary>
        Friend ReadOnly Property GetText() As String
            Get
                ' GetString uses the same manager and culture as the image properties but expects
                ' a string. It returns Nothing when the key from index 2314 is absent and throws
                ' InvalidOperationException when the entry exists but is not a String, so no cast
                ' follows.
                Return Manager.GetString(Localization.ResourceStrings.GetString(2314), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage082() As System.Drawing.Bitmap
            Get
                ' Index 2328. Coming after GetText has no effect, because module members do not
                ' depend on their order.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2328), resourceCulture)
                ' Same cast rule as the other images: Nothing passes through, and any non-Bitmap
                ' throws.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage083() As System.Drawing.Bitmap
            Get
                ' Key from index 2348, resolved against resourceCulture.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2348), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage084() As System.Drawing.Bitmap
            Get
                ' Index 2368. Nothing comes back for an absent entry.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2368), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage085() As System.Drawing.Bitmap
            Get
                ' Key from index 2388, matched exactly and case-sensitively.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2388), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage086() As System.Drawing.Bitmap
            Get
                ' Index 2408. Each read repeats the lookup.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2408), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage087() As System.Drawing.Bitmap
            Get
                ' Key from index 2428, with fallback through parent cultures to the neutral
                ' resources.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2428), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage088() As System.Drawing.Bitmap
            Get
                ' Index 2440, looked up through the shared manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2440), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage089() As System.Drawing.Bitmap
            Get
                ' Key from index 2452. A wrong-typed entry fails in the cast below.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2452), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage090() As System.Drawing.Bitmap
            Get
                ' Index 2470. The culture comes from the last SetCulture call, or is the current
                ' UI culture if none has been stored.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2470), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage091() As System.Drawing.Bitmap
            Get
                ' Key from index 2496. The result is Nothing when the entry is absent.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2496), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage092() As System.Drawing.Bitmap
            Get
                ' Index 2528. The manager is created here if this is the first access.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2528), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage093() As System.Drawing.Bitmap
            Get
                ' Key from index 2580, fetched anew on each read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2580), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage094() As System.Drawing.Bitmap
            Get
                ' Index 2618. A missing resource set raises MissingManifestResourceException.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2618), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage095() As System.Drawing.Bitmap
            Get
                ' Key from index 2646, resolved with culture fallback.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2646), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage096() As System.Drawing.Bitmap
            Get
                ' Index 2674. The lookup is case-sensitive.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2674), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage097() As System.Drawing.Bitmap
            Get
                ' Key from index 2718. The result may be Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2718), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage098() As System.Drawing.Bitmap
            Get
                ' Index 2768, passed together with resourceCulture.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2768), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage099() As System.Drawing.Bitmap
            Get
                ' Key from index 2802. A non-Bitmap entry throws in the cast.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2802), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage100() As System.Drawing.Bitmap
            Get
                ' Index 2836. Nothing is cached in the getter.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2836), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage101() As System.Drawing.Bitmap
            Get
                ' Key from index 2872, resolved through the shared manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2872), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage102() As System.Drawing.Bitmap
            Get
                ' Index 2908. Fallback to the neutral resources applies.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2908), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage103() As System.Drawing.Bitmap
            Get
                ' Key from index 2920. The result is Nothing when no entry exists.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2920), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage104() As System.Drawing.Bitmap
            Get
                ' Index 2932, looked up in the current resourceCulture.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2932), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage105() As System.Drawing.Bitmap
            Get
                ' Key from index 2944, with a fresh lookup on each read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2944), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage106() As System.Drawing.Bitmap
            Get
                ' Index 2962. An exact name match is required.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2962), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage107() As System.Drawing.Bitmap
            Get
                ' Key from index 2980, with culture fallback applied.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2980), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage108() As System.Drawing.Bitmap
            Get
                ' Index 2998. Entries of the wrong type fail in the cast.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(2998), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage109() As System.Drawing.Bitmap
            Get
                ' Key from index 3020. The result may be Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3020), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage110() As System.Drawing.Bitmap
            Get
                ' Index 3030, resolved by the shared manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3030), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage111() As System.Drawing.Bitmap
            Get
                ' Key from index 3048. SetCulture changes apply on the next read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3048), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage112() As System.Drawing.Bitmap
            Get
                ' Index 3070, fetched fresh each time.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3070), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage113() As System.Drawing.Bitmap
            Get
                ' Key from index 3092. A missing resource set raises
                ' MissingManifestResourceException.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3092), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage114() As System.Drawing.Bitmap
            Get
                ' Index 3108, with culture fallback applied.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3108), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property 店员() As System.Drawing.Bitmap
            Get
                ' Key from index 3118. This property follows the same lookup and cast as the
                ' numbered ones; only its name differs.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3118), resourceCulture)
                ' The same cast rule applies: Nothing passes through, and any other non-Bitmap
                ' value throws.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property 店长() As System.Drawing.Bitmap
            Get
                ' Key from index 3126, with the same Nothing-when-absent and cast rules as the
                ' numbered properties.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3126), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage115() As System.Drawing.Bitmap
            Get
                ' Index 3134. The result is Nothing when the entry is absent.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3134), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage116() As System.Drawing.Bitmap
            Get
                ' Key from index 3148, looked up with resourceCulture.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3148), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage117() As System.Drawing.Bitmap
            Get
                ' Index 3174. The name must match case-sensitively.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3174), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage118() As System.Drawing.Bitmap
            Get
                ' Key from index 3190, with a fresh lookup on each read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3190), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage119() As System.Drawing.Bitmap
            Get
                ' Index 3208. Wrong-typed entries throw in the cast.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3208), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage120() As System.Drawing.Bitmap
            Get
                ' Key from index 3222, resolved with fallback.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3222), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage121() As System.Drawing.Bitmap
            Get
                ' Index 3238. The result may be Nothing.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3238), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage122() As System.Drawing.Bitmap
            Get
                ' Key from index 3256, looked up through the shared manager.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3256), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage123() As System.Drawing.Bitmap
            Get
                ' Index 3282. The culture comes from SetCulture, or is the current UI culture if
                ' none has been stored.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3282), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage124() As System.Drawing.Bitmap
            Get
                ' Key from index 3314. Nothing is cached.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3314), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property 管理员() As System.Drawing.Bitmap
            Get
                ' Key from index 3330, following the same lookup and cast path as the other image
                ' properties.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3330), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage125() As System.Drawing.Bitmap
            Get
                ' Index 3340. The result is Nothing when the entry is absent.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3340), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage126() As System.Drawing.Bitmap
            Get
                ' Key from index 3354, with culture fallback applied.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3354), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage127() As System.Drawing.Bitmap
            Get
                ' Index 3360, with a fresh lookup on each read.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3360), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend ReadOnly Property GetImage128() As System.Drawing.Bitmap
            Get
                ' Key from index 3372. Like every image getter here, it returns Nothing or a
                ' Bitmap and throws for any other stored type.
                Dim obj As Object = Manager.GetObject(Localization.ResourceStrings.GetString(3372), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
