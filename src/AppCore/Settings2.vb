' Holds the application's process-wide state in module fields, together with the helpers that fill
' that state and persist it. The module constructor creates the shared objects and default values
' once. SyncConfigFiles then runs three steps in order: it lets the connector in Slot12 read its
' settings file, it may replace ConfigPath with a value looked up in the startup-folder file, and
' it fills Values through LoadSettings. Strings are protected by two cipher pairs, dtn/dto and
' EncryptValue/DecryptValue. Six read/write pairs handle single named values under one
' current-user registry subkey. File helpers, the character mapper ExecuteSteps and a set of thin
' Friend wrappers over single library calls complete the module.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports Interop
Imports Localization

Namespace AppCore
    Module Settings2
        '全局变量添加
        Public Slot01, Slot02, Slot03, Slot04, Slot05, Slot06, Slot07, Slot08, Slot09, ConfigPath
        ''' <summary>
        ''' StartTime, LastSaveTime and LastLoadTime each take their own read of Now in New, so they
        ''' can differ by a few ticks. No method in this module updates them afterwards.
        ''' </summary>
        Public StartTime As Date
        Public LastSaveTime As Date
        Public LastLoadTime As Date
        ''' <summary>
        ''' Slot10 to Slot12 receive database connectors in New, Slot13 and Slot14 receive settings
        ''' loaders, and Slot15 and Slot16 receive empty strings. All of them are Object, so callers
        ''' cast before using members, as SyncConfigFiles does with Slot12.
        ''' </summary>
        Public Slot10, Slot11, Slot12, Slot13, Slot14, Slot15, Slot16
        ''' <summary>
        ''' IsInitialized is set to False in New. No method in this module reads or changes it.
        ''' </summary>
        Public IsInitialized As Boolean
        Public Slot17, Slot18, Slot19
        Public IsLoaded As Boolean
        ''' <summary>
        ''' Destination and Slot20 to Slot29 hold the session, state, report and startup objects
        ''' created in New. Each one is a fresh instance per process, because New runs once.
        ''' </summary>
        Public Slot20, Destination, Slot22, Slot23, Slot24, Slot25, Slot26, Slot27, Slot28, Slot29
        ''' <summary>
        ''' The single As clause applies to all three names, so RetryCount, MaxRetries and
        ''' ElapsedTicks are all Long. They start at 0 because New never assigns them.
        ''' </summary>
        Public RetryCount, MaxRetries, ElapsedTicks As Long
        Public Slot30, Slot31, Slot32, Slot33
        ''' <summary>
        ''' SettingValues is a structure and Values is a field, so LoadSettings writes into the
        ''' members of this field in place. Copying Values to a local variable takes a snapshot, and
        ''' later LoadSettings calls do not change that snapshot.
        ''' </summary>
        Public Values As SettingValues
        ''' <summary>
        ''' The date format the records' constructors round Now through.
        ''' </summary>
        Public RQGS As String = ResourceStrings.agff(4084)

        ''' <summary>
        ''' Pairs a window size with an array of per-control entries describing one layout.
        ''' </summary>
        Structure LayoutInfo

            '票据设置信息
            Dim WindowSize As Size
            ''' <summary>
            ''' In a new LayoutInfo, Controls is Nothing. It must be sized, for example with ReDim,
            ''' before any element is assigned or read.
            ''' </summary>
            Dim Controls() As ControlInfo
        End Structure
        ''' <summary>
        ''' Describes one placed element: its position and size, its font and texts, whether it
        ''' shows, the ResizableLabel it belongs to, and an icon. Font, Image and the label are
        ''' references, so copying a ControlInfo shares those objects instead of duplicating them.
        ''' </summary>
        Structure ControlInfo
            Dim Location As Point '印刷的x,y 坐标
            Dim Size As Size
            Dim Font As Font '印刷的字体
            Dim Caption As String '印刷的票据类型
            Dim Hint As String ' 标签
            Dim Label As String '值
            Dim IsVisible As Boolean
            Dim Owner As Global.ResizableControls.ResizableLabel '印刷的表格或者其他
            ''' <summary>
            ''' MinLocation and MaxLocation are plain Points with no checks in this module. Nothing
            ''' here keeps Location between them.
            ''' </summary>
            Dim MinLocation As Point
            Dim MaxLocation As Point
            Dim Icon As Image
        End Structure
        ''' <summary>
        ''' Holds the seven values that LoadSettings reads, all from one section of the
        ''' startup-folder file and each under its own key. All members are strings, and each holds
        ''' whatever the lookup returned, '' when that is the default.
        ''' </summary>
        Structure SettingValues


            Public PrintText1 As String
            Public PrintText2 As String
            Public PrintText3 As String
            Public PrintText4 As String
            Public PrintText5 As String
            Public PrinterName As String
            Public AutoNumber As String
        End Structure

        ''' <summary>
        ''' This is the module constructor: it runs once, before the module's members are first
        ''' used, and its steps run in the order written. If any step throws, the module's type
        ''' initialization fails, and later uses of the module fail as well.
        ''' </summary>
        Sub New()
            InitializeHost()
            Slot01 = ""
            Slot03 = ""
            Slot04 = ""
            Slot05 = ""
            Slot06 = ""
            Slot07 = ""
            Slot08 = ""
            ' Slot09 holds the only AppSettings instance that this module creates.
            Slot09 = New Global.bi.AppSettings()
            ' This is the default ConfigPath. It stays in force unless SyncConfigFiles finds a
            ' non-empty configured value.
            ConfigPath = ResourceStrings.agff(7588)
            StartTime = Now
            LastSaveTime = Now
            LastLoadTime = Now
            ' Slot10 and Slot11 are built with connection mode 2 and Slot12 with mode 3, each
            ' number cast to the ConnectionMode enum. SyncConfigFiles works only with Slot12.
            Slot10 = New Global.DataAccess9.DatabaseConnector(CType(2, Global.DataAccess9.DatabaseConnector.ConnectionMode))
            Slot11 = New Global.DataAccess9.DatabaseConnector(CType(2, Global.DataAccess9.DatabaseConnector.ConnectionMode))
            Slot12 = New Global.DataAccess9.DatabaseConnector(CType(3, Global.DataAccess9.DatabaseConnector.ConnectionMode))
            ' Slot13 and Slot14 are two separate SettingsLoader instances, not one shared object.
            Slot13 = New Global.Configuration.SettingsLoader()
            Slot14 = New Global.Configuration.SettingsLoader()
            Slot15 = ""
            Slot16 = ""
            ' Booleans already default to False, so these two assignments only make the starting
            ' state explicit.
            IsInitialized = False
            Slot17 = ""
            Slot18 = ""
            Slot19 = ""
            IsLoaded = False
            ' These objects are created unconditionally. A constructor that throws here stops the
            ' module's initialization, as noted above.
            Slot20 = New Global.App.Sessions.SessionRecord()
            Destination = New Global.Sessions.Session()
            Slot22 = New Global.db.FileRecord()
            Slot23 = New Global.Startup.StartupState()
            Slot24 = New Global.dd.AppState()
            Slot25 = New Global.App.Timing3.TimingState()
            Slot26 = New Global.App.Timing.SessionState()
            Slot27 = New Global.App.Reporting.ReportHeader()
            Slot28 = New Global.Services.StartupTask()
            Slot29 = New Global.App.Timing2.SessionInfo()
            Slot30 = ""
            Slot31 = ""
            Slot32 = ""
            ' Slot33 starts as agff(7612). ReadRegistryStringF returns the same string when its
            ' registry value is missing.
            Slot33 = ResourceStrings.agff(7612)
        End Sub

        ''' <summary>
        ''' Runs the configuration sequence in a fixed order: connector settings first, then the
        ''' ConfigPath override, then Values. The first two steps swallow their own exceptions, but
        ''' the last step does not.
        ''' </summary>
        Public Sub SyncConfigFiles()
            Try
                ' Asks Slot12 to read the file at the startup folder joined with agff(7618). The
                ' Boolean result is discarded and any exception is swallowed, so a failure here
                ' does not stop the steps below.
                CType(Slot12, Global.DataAccess9.DatabaseConnector).TryReadSettings(Application.StartupPath & ResourceStrings.agff(7618))
            Catch ex As Exception

            End Try
            Try
                ' Calls dpy with the startup folder plus agff(3934) as the path, agff(3960) as the
                ' section, agff(7658) as the key and '' as the default. Only a non-empty result
                ' replaces ConfigPath, so a blank result keeps the current value: agff(7588) from
                ' New, or whatever an earlier call set. The lookup runs twice, once to test the
                ' value and once to assign it.
                If CStr(IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(3960), ResourceStrings.agff(7658), "")) <> "" Then
                    ConfigPath = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(3960), ResourceStrings.agff(7658), "")
                End If
            Catch ex As Exception

            End Try
            ' This call sits outside any Try, so an exception from LoadSettings reaches the caller
            ' of SyncConfigFiles, unlike the two steps above.
            LoadSettingsOnce()
        End Sub
        ''' <summary>
        ''' Fills all seven members of Values from section agff(7678) of the same startup-folder
        ''' file that SyncConfigFiles reads. Each member has its own key and '' as its default. The
        ''' path is rebuilt and re-read on each call, so a second call picks up edits. There is no
        ''' error handling, so an exception partway through leaves earlier members updated and later
        ''' ones unchanged.
        ''' </summary>
        Public Sub LoadSettings()
            Values.PrintText1 = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(7678), ResourceStrings.agff(7692), "")
            Values.PrintText2 = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(7678), ResourceStrings.agff(7704), "")
            Values.PrintText3 = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(7678), ResourceStrings.agff(7726), "")
            Values.PrintText4 = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(7678), ResourceStrings.agff(7756), "")
            Values.PrintText5 = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(7678), ResourceStrings.agff(7770), "")
            Values.PrinterName = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(7678), ResourceStrings.agff(7786), "")
            Values.AutoNumber = IniFileApi.dpy(Application.StartupPath & ResourceStrings.agff(3934), ResourceStrings.agff(7678), ResourceStrings.agff(7804), "")

        End Sub
        ''' <summary>
        ''' DES with the key, as hex: the form account, phone and machine ids are stored and
        ''' looked up in. The same text and key always give the same result.
        ''' </summary>
        Public Function dtn(ByVal text As Object, ByVal key As Object) As String
            ' The key is used twice: once to construct the StringCipher and again as the explicit
            ' key passed to EncryptWithDes through GetNamedValueWithArg. There is no Try here, so
            ' any exception from the cipher reaches the caller, unlike in dto.
            Return GetNamedValueWithArg(New Global.Crypto.StringCipher(CStr(key)), text, key)
        End Function
        ''' <summary>
        ''' Reverses dtn. Text that is not dtn's output for this key gives "".
        ''' </summary>
        Public Function dto(ByVal text As Object, ByVal key As Object) As String
            ' The Try also covers constructing the StringCipher, so an exception while building
            ' the cipher from this key also comes back as '' instead of propagating.
            Try
                Return SetNamedValue(New Global.Crypto.StringCipher(CStr(key)), text, key)
            Catch ex As Exception
                Return ""
            End Try
        End Function
        ''' <summary>
        ''' Triple DES with the key, as Base64: the form the server account and password are kept
        ''' in the registry.
        ''' </summary>
        Public Function EncryptValue(ByVal text As Object, ByVal key As Object) As String
            ' Calls the one-argument Encrypt through GetNamedValue, with the key given only to the
            ' constructor. The Object result is converted to String on return. Exceptions from the
            ' cipher are not caught.
            Return GetNamedValue(New Global.Crypto.StringCipher(CStr(key)), text)
        End Function
        ''' <summary>
        ''' Reverses EncryptValue. An empty value, which is what a missing registry value reads as,
        ''' and text that is not EncryptValue's output for this key give "".
        ''' </summary>
        Public Function DecryptValue(ByVal text As Object, ByVal key As Object) As String
            ' The empty check runs before any cipher is built, so no StringCipher is created for
            ' an empty input.
            If CStr(text) = "" Then Return ""
            Try
                ' Decrypts through GetNamedItem, the counterpart of EncryptValue's Encrypt. Any
                ' exception, including one from the constructor, becomes ''.
                Return GetNamedItem(New Global.Crypto.StringCipher(CStr(key)), text)
            Catch ex As Exception
                Return ""
            End Try
        End Function
        ''' <summary>
        ''' Returns the whole content of the file as one string. Every failure returns agff(7834):
        ''' an empty path, a file that is not found, or an exception while opening or reading.
        ''' Callers therefore see one value for all three cases.
        ''' </summary>
        Public Function ReadFileText(ByVal path As Object) As String
            '读取文件里的所以字符
            If CStr(path) = "" Then Return ResourceStrings.agff(7834)
            Dim exists As Boolean
            Dim stream As System.IO.FileStream
            Dim reader As System.IO.StreamReader
            Dim text As String
            Try
                ' File.Exists returns False instead of throwing for a malformed or inaccessible
                ' path, so most path problems take this branch rather than the Catch.
                exists = File.Exists(path)
                If exists = False Then Return ResourceStrings.agff(7834)

                ' The stream asks only for read access and lets other processes read and write,
                ' so a read-only file, or one another process has open, can still be read.
                stream = New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                ' A byte-order mark at the start of the file still switches the reader to the
                ' encoding it marks. Without one, the text is decoded with Encoding.Default.
                reader = New System.IO.StreamReader(stream, System.Text.Encoding.Default)

                text = reader.ReadToEnd.ToString

                ' Closing the reader also closes the FileStream underneath it, so the following
                ' stream.Close is a second close, which FileStream accepts.
                reader.Close()
                stream.Close()
            Catch ex As Exception
                ' Any exception from opening or reading ends up here and returns the same
                ' agff(7834) value as the not-found case.
                text = ResourceStrings.agff(7834)
            End Try

            ' On success this holds the full decoded file text; on every failure it holds
            ' agff(7834).
            Return text
        End Function

        ''' <summary>
        ''' Reads the value named agff(7848) under the current-user subkey agff(3960), and returns
        ''' '' when that value is absent. agff(3960) is also the section name SyncConfigFiles uses
        ''' in the startup file.
        ''' </summary>
        Public Function ReadRegistryStringA() As String
            '读取注册表
            Dim value As String = ""
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean
            root = My.Computer.Registry.CurrentUser
            ' OpenSubKey returns Nothing for a missing subkey instead of throwing, which is why
            ' the next test exists. The subkey is then created, so even a read leaves it in place.
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' GetValue returns Nothing for a missing name. A value that is present is converted to
            ' String on assignment: an Integer becomes its decimal text, and a type with no String
            ' conversion throws.
            valueMissing = key.GetValue(ResourceStrings.agff(7848)) Is Nothing
            If valueMissing = True Then
                value = ""
            Else
                value = key.GetValue(ResourceStrings.agff(7848))
            End If
            ' The key is closed before returning. The value has already been copied into value, so
            ' it stays usable after the close.
            key.Close()

            Return value
        End Function

        ''' <summary>
        ''' Stores value under the name agff(7848), the same name ReadRegistryStringA reads.
        ''' SetValue picks the registry kind from the .NET type of value, so writing the Integer 5
        ''' and reading it back through ReadRegistryStringA gives "5".
        ''' </summary>
        Public Sub WriteRegistryValueA(ByVal value As Object)
            '写入注册表
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean

            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            valueMissing = key.GetValue(ResourceStrings.agff(7848)) Is Nothing
            ' Both branches make the same SetValue call, so the outcome does not depend on whether
            ' the value existed. The only difference is that this branch closes the key and
            ' returns early.
            If valueMissing = True Then
                key.SetValue(ResourceStrings.agff(7848), value)
                key.Close()
                Return
            End If
            ' Overwrites the existing value. If the new object has a different type, the stored
            ' registry kind changes with it.
            key.SetValue(ResourceStrings.agff(7848), value)
            key.Close()
        End Sub
        ''' <summary>
        ''' Follows the same pattern as ReadRegistryStringA, but for the value named agff(7874): it
        ''' creates the subkey if needed and returns '' when the value is missing.
        ''' </summary>
        Public Function ReadRegistryStringB() As String
            '读取注册表
            Dim value As String = ""
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean
            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' The name agff(7874) is tested here and read again below, so the lookup happens twice
            ' when the value exists.
            valueMissing = key.GetValue(ResourceStrings.agff(7874)) Is Nothing
            If valueMissing = True Then
                value = ""
            Else
                value = key.GetValue(ResourceStrings.agff(7874))
            End If
            key.Close()

            Return value
        End Function

        ''' <summary>
        ''' Writes to agff(7874), the name ReadRegistryStringB reads, and creates the subkey
        ''' agff(3960) first if it is absent.
        ''' </summary>
        Public Sub WriteRegistryValueB(ByVal value As Object)
            '写入注册表
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean

            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' As in WriteRegistryValueA, both branches write the same value and close the key. The
            ' existence test only picks which close and return runs.
            valueMissing = key.GetValue(ResourceStrings.agff(7874)) Is Nothing
            If valueMissing = True Then
                key.SetValue(ResourceStrings.agff(7874), value)
                key.Close()
                Return
            End If
            key.SetValue(ResourceStrings.agff(7874), value)
            key.Close()
        End Sub
        ''' <summary>
        ''' Follows the same pattern as ReadRegistryStringA, but for the value named agff(7912),
        ''' returning '' when it is absent.
        ''' </summary>
        Public Function ReadRegistryStringC() As String
            '读取注册表
            Dim value As String = ""
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean
            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' The value is read twice when present, once for the Nothing test and once for the
            ' assignment.
            valueMissing = key.GetValue(ResourceStrings.agff(7912)) Is Nothing
            If valueMissing = True Then
                value = ""
            Else
                value = key.GetValue(ResourceStrings.agff(7912))
            End If
            key.Close()
            Return value
        End Function
        ''' <summary>
        ''' Writes to agff(7912), the name ReadRegistryStringC reads, and creates the subkey if it
        ''' does not exist yet.
        ''' </summary>
        Public Sub WriteRegistryValueC(ByVal value As Object)
            '写入注册表
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean

            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' Either branch ends with the same SetValue followed by a close.
            valueMissing = key.GetValue(ResourceStrings.agff(7912)) Is Nothing
            If valueMissing = True Then
                key.SetValue(ResourceStrings.agff(7912), value)
                key.Close()
                Return
            End If
            key.SetValue(ResourceStrings.agff(7912), value)
            key.Close()
        End Sub
        ''' <summary>
        ''' Follows the same pattern as ReadRegistryStringA, but for the value named agff(7932),
        ''' returning '' when it is absent.
        ''' </summary>
        Public Function ReadRegistryStringD() As String
            '读取注册表
            Dim value As String = ""
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean
            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' GetValue returns Nothing for a missing name, and that sends the method to the ''
            ' branch.
            valueMissing = key.GetValue(ResourceStrings.agff(7932)) Is Nothing
            If valueMissing = True Then
                value = ""
            Else
                value = key.GetValue(ResourceStrings.agff(7932))
            End If
            key.Close()
            Return value
        End Function
        ''' <summary>
        ''' Writes to agff(7932), the name ReadRegistryStringD reads, and creates the subkey if it
        ''' is missing.
        ''' </summary>
        Public Sub WriteRegistryValueD(ByVal value As Object)
            '写入注册表
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean

            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' Both branches write value under agff(7932), so the existence test does not change
            ' the result.
            valueMissing = key.GetValue(ResourceStrings.agff(7932)) Is Nothing
            If valueMissing = True Then
                key.SetValue(ResourceStrings.agff(7932), value)
                key.Close()
                Return
            End If
            key.SetValue(ResourceStrings.agff(7932), value)
            key.Close()
        End Sub
        ''' <summary>
        ''' Follows the same pattern as ReadRegistryStringA, but for the value named agff(7952),
        ''' returning '' when it is absent.
        ''' </summary>
        Public Function ReadRegistryStringE() As String
            '读取注册表
            Dim value As String = ""
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean
            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' When the value exists it is read twice, once to test and once to assign.
            valueMissing = key.GetValue(ResourceStrings.agff(7952)) Is Nothing
            If valueMissing = True Then
                value = ""
            Else
                value = key.GetValue(ResourceStrings.agff(7952))
            End If
            key.Close()
            Return value
        End Function
        ''' <summary>
        ''' Writes to agff(7952), the name ReadRegistryStringE reads, and creates the subkey if
        ''' needed.
        ''' </summary>
        Public Sub WriteRegistryValueE(ByVal value As Object)
            '写入注册表
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean

            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            ' Either branch stores value under agff(7952) and then closes the key.
            valueMissing = key.GetValue(ResourceStrings.agff(7952)) Is Nothing
            If valueMissing = True Then
                key.SetValue(ResourceStrings.agff(7952), value)
                key.Close()
                Return
            End If
            key.SetValue(ResourceStrings.agff(7952), value)
            key.Close()
        End Sub
        ''' <summary>
        ''' Works only on the string passed in and reads or writes no file. It removes every
        ''' occurrence of agff(7972), then every occurrence of agff(7978), matching
        ''' case-sensitively, and returns what remains. Example: a text containing neither string
        ''' comes back unchanged.
        ''' </summary>
        Public Function ReplaceTextInFile(ByVal text As Object) As String
            Dim result As String
            Dim isEmpty As Boolean
            result = ""

            ' Start 1 and count -1 mean the whole string and every match. Order matters: removing
            ' agff(7972) first can bring characters together into a new agff(7978) match, which
            ' the second pass then removes.
            text = Replace(text, ResourceStrings.agff(7972), "", 1, -1, CompareMethod.Binary)

            text = Replace(text, ResourceStrings.agff(7978), "", 1, -1, CompareMethod.Binary)

            ' Replace returns Nothing for empty input. This check makes an empty or Nothing
            ' argument come back as '' instead.
            isEmpty = text Is Nothing
            If isEmpty = True Then
                text = ""
            End If
            result = text
            Return result
        End Function

        ''' <summary>
        ''' Returns True only when the file exists and its length is above zero. A missing file or a
        ''' zero-byte file gives False.
        ''' </summary>
        Public Function IsFileNonEmpty(ByVal path As Object) As Boolean
            Dim result As Boolean
            Try
                Dim exists As Boolean
                Dim info As System.IO.FileInfo
                Dim isEmpty As Boolean

                exists = File.Exists(path)

                If exists = False Then
                    result = False
                Else
                    info = New System.IO.FileInfo(path)
                    ' Length is in bytes, so a file holding only a byte-order mark still counts as
                    ' non-empty.
                    isEmpty = info.Length <= 0
                    If isEmpty Then
                        result = False
                    Else
                        result = True
                    End If
                    info = Nothing
                End If
            Catch ex As ApplicationException
                result = False

            End Try
            ' Runs a full garbage collection on every normal return, including the two False
            ' paths.
            System.GC.Collect()
            Return result
        End Function
        ''' <summary>
        ''' Creates each folder on the way to a file path, one level at a time. It does nothing when
        ''' the file itself already exists.
        ''' </summary>
        Public Sub EnsureDirectories(ByVal path As Object)
            Dim fileMissing As Boolean
            Dim parts() As String
            Dim current As String
            Dim folderMissing As Boolean
            Dim index As Integer
            Dim last As Integer

            ' An existing file means its folders exist too, so the method returns before any
            ' splitting.
            fileMissing = Not (File.Exists(path))
            If fileMissing = False Then Return

            ' Splitting on backslash and stopping at Length - 2 drops the last segment, which is
            ' taken as the file name. Example: 'C:\data\in\a.txt' splits into 4 parts, so last is
            ' 2 and the loop visits 'C:', 'data' and 'in', skipping 'a.txt'. A path with no
            ' backslash gives one part and last = -1, so nothing is created.
            parts = CStr(path).Split(New Char() {"\"c})
            current = String.Empty
            last = parts.Length - 2
            For index = 0 To last
                ' Each segment is trimmed and followed by agff(7984) before it joins the running
                ' path, so spaces around a segment never reach a folder name. Because the path
                ' accumulates, each test covers the whole prefix so far.
                current = current & parts(index).Trim & ResourceStrings.agff(7984)
                folderMissing = Not (Directory.Exists(current))

                If folderMissing = True Then
                    ' Folders that already exist are skipped by the Exists test.
                    ' Directory.CreateDirectory would not fail on them either.
                    Directory.CreateDirectory(current)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Copies source to target only when source exists and is non-empty; otherwise it returns
        ''' without touching target. Otherwise it creates the target's folders, deletes any existing
        ''' target, and then copies with overwrite on.
        ''' </summary>
        Public Sub CopyFileSafely(ByVal source As Object, ByVal target As Object)
            Dim sourceInvalid As Boolean

            ' IsFileNonEmpty can throw for IO errors other than ApplicationException, and such an
            ' exception leaves CopyFileSafely before anything is written.
            sourceInvalid = Not (IsFileNonEmpty(source))
            If sourceInvalid = True Then
                Return
            End If

            ' Creates the missing folders of target. When target already exists this returns at
            ' once, because its folders are already there.
            EnsureDirectories(target)
            ' File.Delete does not throw when target is absent. Because the delete happens before
            ' the copy, a copy that fails leaves no file at target.
            File.Delete(target)
            ' overwrite is True, so an existing target would not stop the copy even without the
            ' delete above.
            File.Copy(source, target, True)
        End Sub
        ''' <summary>
        ''' Follows the same read pattern as the other registry readers, but for the value named
        ''' agff(7990). A missing value yields agff(7612), the same string New places in Slot33,
        ''' instead of ''.
        ''' </summary>
        Public Function ReadRegistryStringF() As String
            Dim value As String
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean
            value = ResourceStrings.agff(7612)
            root = My.Computer.Registry.CurrentUser
            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If
            valueMissing = key.GetValue(ResourceStrings.agff(7990)) Is Nothing
            If valueMissing = True Then
                ' The default is assigned again here, so a missing value always gives agff(7612)
                ' whatever value held before.
                value = ResourceStrings.agff(7612)
            Else
                value = key.GetValue(ResourceStrings.agff(7990))
            End If
            key.Close()

            Return value
        End Function
        ''' <summary>
        ''' Writes to agff(7990), the name ReadRegistryStringF reads. Both branches store value and
        ''' close the key, as in the other writers.
        ''' </summary>
        Public Sub WriteRegistryValueF(ByVal value As Object)
            Dim root As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey
            Dim keyMissing As Boolean
            Dim valueMissing As Boolean

            root = My.Computer.Registry.CurrentUser

            key = root.OpenSubKey(ResourceStrings.agff(3960), True)
            keyMissing = key Is Nothing
            If keyMissing = True Then
                key = root.CreateSubKey(ResourceStrings.agff(3960))
            End If

            valueMissing = key.GetValue(ResourceStrings.agff(7990)) Is Nothing
            If valueMissing = True Then
                key.SetValue(ResourceStrings.agff(7990), value)
                key.Close()
                Return
            End If
            key.SetValue(ResourceStrings.agff(7990), value)
            key.Close()
        End Sub
        ''' <summary>
        ''' Converts text one character at a time. Codes 1 to 159 pass through, codes inside the
        ''' table's range are replaced by the key of the nearest table entry at or below the code,
        ''' and every other code is dropped. With mode 1 each replacement is appended whole; any
        ''' other mode appends only its first character. The table is rebuilt on every call.
        ''' </summary>
        Public Function ExecuteSteps(ByVal text As Object, Optional ByVal mode As Long = 1) As Object
            Dim dict As Object
            Dim result As Object
            Dim code As Object
            Dim index As Object
            Dim letter As Object
            Dim items As Object
            Dim keys As Object
            Dim position As Object

            ' Creates the late-bound COM object named by agff(8022) on the local machine, using an
            ' empty server name. That object holds the lookup table, and every access to it goes
            ' through CallByName.
            dict = CreateObject(ResourceStrings.agff(8022), "")
            ' Each call invokes member agff(8066) with a key string and a number. The 396 numbers
            ' rise strictly from -20319 to -10254, and the lookup loop below depends on that
            ' order, so any new entry must go where its number fits.
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8076), -20319}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8082), -20317}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8090), -20304}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8098), -20295}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8108), -20292}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8116), -20283}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8124), -20265}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8134), -20257}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8144), -20242}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8156), -20230}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8166), -20051}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8176), -20036}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8186), -20032}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8198), -20026}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8206), -20002}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8218), -19990}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8230), -19986}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8240), -19982}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8250), -19976}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8262), -19805}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8270), -19784}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8278), -19775}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8286), -19774}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8296), -19763}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8306), -19756}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8318), -19751}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8328), -19746}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8336), -19741}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8348), -19739}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8358), -19728}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8370), -19725}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8382), -19715}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8396), -19540}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8408), -19531}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8418), -19525}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8430), -19515}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8444), -19500}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8454), -19484}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8468), -19479}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8480), -19467}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8490), -19289}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8504), -19288}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8518), -19281}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8534), -19275}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8546), -19270}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8558), -19263}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8570), -19261}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8578), -19249}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8590), -19243}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8600), -19242}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8608), -19238}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8620), -19235}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8630), -19227}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8640), -19224}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8650), -19218}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8658), -19212}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8668), -19038}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8678), -19023}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8690), -19018}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8700), -19006}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8708), -19003}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8720), -18996}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8728), -18977}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8740), -18961}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8752), -18952}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8762), -18783}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8774), -18774}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8784), -18773}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8796), -18763}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8806), -18756}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8814), -18741}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8826), -18735}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8836), -18731}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8846), -18722}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8856), -18710}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8862), -18697}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8870), -18696}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8878), -18526}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8886), -18518}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8896), -18501}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8908), -18490}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8918), -18478}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8928), -18463}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8940), -18448}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8948), -18447}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8958), -18446}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8966), -18239}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8974), -18237}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8984), -18231}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(8994), -18220}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9006), -18211}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9016), -18201}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9024), -18184}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9034), -18183}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9044), -18181}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9056), -18012}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9068), -17997}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9078), -17988}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9086), -17970}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9096), -17964}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9108), -17961}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9120), -17950}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9134), -17947}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9144), -17931}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9154), -17928}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9164), -17922}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9172), -17759}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9182), -17752}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9192), -17733}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9204), -17730}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9214), -17721}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9222), -17703}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9232), -17701}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9242), -17697}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9254), -17692}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9266), -17683}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9276), -17676}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9284), -17496}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9294), -17487}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9306), -17482}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9318), -17468}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9332), -17454}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9342), -17433}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9352), -17427}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9362), -17417}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9370), -17202}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9380), -17185}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9392), -16983}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9406), -16970}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9418), -16942}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9428), -16915}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9438), -16733}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9450), -16708}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9464), -16706}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9474), -16689}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9482), -16664}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9494), -16657}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9504), -16647}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9514), -16474}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9522), -16470}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9532), -16465}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9542), -16459}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9554), -16452}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9564), -16448}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9572), -16433}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9582), -16429}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9594), -16427}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9606), -16423}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9616), -16419}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9624), -16412}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9634), -16407}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9646), -16403}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9658), -16401}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9672), -16393}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9682), -16220}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9692), -16216}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9702), -16212}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9710), -16205}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9720), -16202}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9730), -16187}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9742), -16180}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9752), -16171}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9760), -16169}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9770), -16158}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9782), -16155}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9790), -15959}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9800), -15958}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9812), -15944}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9826), -15933}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9838), -15920}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9848), -15915}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9858), -15903}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9870), -15889}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9880), -15878}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9892), -15707}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9902), -15701}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9910), -15681}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9918), -15667}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9930), -15661}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9940), -15659}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9950), -15652}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9960), -15640}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9968), -15631}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9978), -15625}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(9988), -15454}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10000), -15448}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10010), -15436}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10018), -15435}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10028), -15419}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10038), -15416}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10050), -15408}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10058), -15394}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10070), -15385}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10082), -15377}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10092), -15375}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10102), -15369}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10114), -15363}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10124), -15362}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10132), -15183}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10142), -15180}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10150), -15165}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10158), -15158}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10168), -15153}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10178), -15150}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10190), -15149}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10200), -15144}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10208), -15143}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10218), -15141}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10228), -15140}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10240), -15139}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10248), -15128}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10260), -15121}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10274), -15119}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10286), -15117}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10296), -15110}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10306), -15109}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10318), -14941}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10328), -14937}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10340), -14933}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10348), -14930}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10356), -14929}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10368), -14928}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10378), -14926}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10388), -14922}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10394), -14921}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10402), -14914}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10410), -14908}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10420), -14902}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10430), -14894}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10442), -14889}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10452), -14882}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10462), -14873}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10472), -14871}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10484), -14857}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10492), -14678}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10504), -14674}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10516), -14670}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10526), -14668}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10536), -14663}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10548), -14654}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10556), -14645}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10564), -14630}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10572), -14594}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10582), -14429}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10594), -14407}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10608), -14399}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10620), -14384}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10630), -14379}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10640), -14368}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10652), -14355}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10666), -14353}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10676), -14345}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10684), -14170}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10696), -14159}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10706), -14151}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10716), -14149}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10726), -14145}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10738), -14140}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10748), -14137}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10756), -14135}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10766), -14125}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10778), -14123}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10786), -14122}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10798), -14112}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10808), -14109}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10816), -14099}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10828), -14097}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10838), -14094}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10848), -14092}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10858), -14090}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10866), -14087}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10876), -14083}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10886), -13917}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10898), -13914}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10908), -13910}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10916), -13907}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10926), -13906}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10938), -13905}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10948), -13896}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10960), -13894}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10972), -13878}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10986), -13870}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(10998), -13859}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11008), -13847}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11020), -13831}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11034), -13658}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11044), -13611}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11056), -13601}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11066), -13406}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11078), -13404}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11092), -13400}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11106), -13398}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11122), -13395}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11134), -13391}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11146), -13387}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11158), -13383}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11166), -13367}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11178), -13359}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11188), -13356}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11196), -13343}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11208), -13340}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11218), -13329}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11228), -13326}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11238), -13318}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11246), -13147}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11256), -13138}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11266), -13120}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11278), -13107}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11288), -13096}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11296), -13095}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11308), -13091}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11316), -13076}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11328), -13068}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11340), -13063}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11350), -13060}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11362), -12888}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11374), -12875}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11384), -12871}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11392), -12860}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11404), -12858}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11414), -12852}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11424), -12849}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11434), -12838}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11442), -12831}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11452), -12829}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11462), -12812}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11474), -12802}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11484), -12607}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11494), -12597}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11506), -12594}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11514), -12585}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11522), -12556}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11530), -12359}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11540), -12346}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11552), -12320}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11566), -12300}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11578), -12120}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11588), -12099}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11598), -12089}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11610), -12074}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11624), -12067}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11634), -12058}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11642), -12039}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11654), -11867}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11664), -11861}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11674), -11847}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11682), -11831}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11692), -11798}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11704), -11781}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11714), -11604}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11722), -11589}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11730), -11536}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11740), -11358}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11752), -11340}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11760), -11339}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11772), -11324}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11782), -11303}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11790), -11097}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11802), -11077}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11812), -11067}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11822), -11055}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11830), -11052}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11840), -11045}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11850), -11041}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11862), -11038}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11872), -11024}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11880), -11020}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11890), -11019}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11900), -11018}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11912), -11014}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11922), -10838}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11934), -10832}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11946), -10815}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11960), -10800}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11972), -10790}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11982), -10780}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(11994), -10764}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12008), -10587}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12018), -10544}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12032), -10533}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12044), -10519}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12054), -10331}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12066), -10329}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12080), -10328}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12094), -10322}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12110), -10315}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12122), -10309}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12134), -10307}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12146), -10296}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12154), -10281}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12166), -10274}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12176), -10270}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12184), -10262}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12196), -10260}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12206), -10256}, Nothing, Nothing, Nothing, True)
            CallLate(dict, Nothing, ResourceStrings.agff(8066), New Object() {ResourceStrings.agff(12216), -10254}, Nothing, Nothing, Nothing, True)

            ' Len of CStr(text) is 0 for Nothing or '', so such input returns '' without touching
            ' the table.
            result = ""
            For index = 1 To Len(CStr(text))
                ' Asc gives the character's code in the system code page, which can be negative.
                ' The table numbers are negative codes of that kind.
                code = Asc(Mid(text, index, 1))
                ' Codes 1 to 159 are appended as Chr(code), so 'A' (65) stays 'A'. Code 0 and
                ' codes of 160 or more fall through to the next test and are dropped, because they
                ' lie above -10247.
                If code > 0 And code < 160 Then
                    letter = Chr(code)
                ElseIf code < -20319 Or code > -10247 Then
                    letter = ""
                Else
                    ' The value list and key list are fetched again for every character that
                    ' reaches the table, and the number of entries is read as well.
                    items = GetLateValue(dict, Nothing, ResourceStrings.agff(12226), New Object() {}, Nothing, Nothing, Nothing)
                    keys = GetLateValue(dict, Nothing, ResourceStrings.agff(12240), New Object() {}, Nothing, Nothing, Nothing)
                    ' The scan starts at the last index (count - 1) and walks down, stopping at
                    ' the first number that is at most code; given the insertion order, that is
                    ' the largest added number not above code. Example: for code -20300, the scan
                    ' passes -20295 and stops at -20304, the third entry. Codes from -10254 to
                    ' -10247 all resolve to the last entry.
                    For position = GetLateValue(dict, Nothing, ResourceStrings.agff(12252), New Object() {}, Nothing, Nothing, Nothing) - 1 To 0 Step -1
                        If items(position) <= code Then Exit For
                    Next
                    ' keys and items share the same index, so the key taken here was added
                    ' together with the number that stopped the scan.
                    letter = keys(position)
                End If
                ' In mode 1 the whole key is appended. Any other mode keeps one character, and
                ' Left of '' stays '', so dropped characters add nothing in either mode.
                If mode = 1 Then
                    result = result & letter
                Else
                    result = result & Left(CStr(letter), 1)
                End If
            Next
            ' Releases this call's reference to the COM table; the next call builds a new one.
            dict = Nothing
            Return result

        End Function

        ''' <summary>
        ''' New calls this before any other step, so the aghp call runs before any field below is
        ''' assigned. An exception from it fails the module's initialization.
        ''' </summary>
        Friend Sub InitializeHost()
            Global.AppHost2.StartupHelper.aghp()
        End Sub
        ''' <summary>
        ''' Each call reads the clock again, so two calls can return different times.
        ''' </summary>
        Friend Function GetNow() As Date
            GetNow = Now
        End Function
        ''' <summary>
        ''' IsTrue and IsFalse return constants and read no state.
        ''' </summary>
        Friend Function IsTrue() As Boolean
            IsTrue = True
        End Function
        Friend Function IsFalse() As Boolean
            IsFalse = False
        End Function
        ''' <summary>
        ''' Application.StartupPath has no trailing separator, and the file paths in this module
        ''' append a resource string directly to it.
        ''' </summary>
        Friend Function GetStartupPath() As Object
            GetStartupPath = Application.StartupPath
        End Function
        ''' <summary>
        ''' This is plain concatenation with no separator added, and Nothing becomes ''. Example:
        ''' 'C:\app' and 'x.ini' give 'C:\appx.ini'.
        ''' </summary>
        Friend Function CombinePaths(ByVal first As Object, ByVal second As Object) As Object
            CombinePaths = CStr(first) & CStr(second)
        End Function
        ''' <summary>
        ''' Makes the same TryReadSettings call that SyncConfigFiles makes on Slot12, but here the
        ''' Boolean is returned and exceptions are not caught. target must be a DatabaseConnector,
        ''' or the CType throws.
        ''' </summary>
        Friend Function MatchesValue(ByVal target As Object, ByVal value As Object) As Boolean
            MatchesValue = CType(target, Global.DataAccess9.DatabaseConnector).TryReadSettings(value)
        End Function
        ''' <summary>
        ''' Throws the given exception and catches it inside the method, so nothing escapes. A
        ''' non-Exception value makes CType throw InvalidCastException, and Nothing makes Throw
        ''' raise NullReferenceException; the same Catch takes both.
        ''' </summary>
        Friend Sub SetError(ByVal exception As Object)
            Try
                Throw CType(exception, Exception)
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Resets the Err object's number, description and source for code that checks Err
        ''' afterwards.
        ''' </summary>
        Friend Sub ClearError()
            Err.Clear()
        End Sub
        ''' <summary>
        ''' Makes the same dpy call that SyncConfigFiles and LoadSettings make, with the four
        ''' arguments named here as path, section, key and default.
        ''' </summary>
        Friend Function InvokeMember(ByVal path As Object, ByVal section As Object, ByVal key As Object, ByVal defaultValue As Object) As Object
            InvokeMember = IniFileApi.dpy(path, section, key, defaultValue)
        End Function
        ''' <summary>
        ''' Returns -1, 0 or 1. With textCompare True the comparison ignores case, so 'a' against
        ''' 'A' gives 0; with False it is binary, and 'a' (97) against 'A' (65) gives 1.
        ''' </summary>
        Friend Function CompareText(ByVal first As Object, ByVal second As Object, ByVal textCompare As Boolean) As Integer
            CompareText = StrComp(CStr(first), CStr(second), If(textCompare, CompareMethod.Text, CompareMethod.Binary))
        End Function
        ''' <summary>
        ''' Calls LoadSettings on every call, with no flag checked. IsLoaded is neither read nor
        ''' set, so each call re-reads all seven values.
        ''' </summary>
        Friend Sub LoadSettingsOnce()
            LoadSettings()
        End Sub
        ''' <summary>
        ''' Returns False rather than throwing for a Nothing, malformed or inaccessible path.
        ''' </summary>
        Friend Function FileExists(ByVal path As Object) As Boolean
            FileExists = File.Exists(CStr(path))
        End Function
        ''' <summary>
        ''' Returns the same encoding that ReadFileText passes to its StreamReader.
        ''' </summary>
        Friend Function GetDefaultEncoding() As Object
            GetDefaultEncoding = Encoding.Default
        End Function
        ''' <summary>
        ''' reader must be a StreamReader. Reading starts from its current position, so text already
        ''' read is not returned again.
        ''' </summary>
        Friend Function ReadAllText(ByVal reader As Object) As Object
            ReadAllText = CType(reader, StreamReader).ReadToEnd
        End Function
        ''' <summary>
        ''' DirectCast requires an actual String: a number or any other type throws
        ''' InvalidCastException instead of being converted.
        ''' </summary>
        Friend Function ToStringValue(ByVal value As Object) As Object
            ToStringValue = DirectCast(value, String).ToString
        End Function
        ''' <summary>
        ''' reader must be a StreamReader. Closing it also closes the stream it reads from.
        ''' </summary>
        Friend Sub CloseReader(ByVal reader As Object)
            CType(reader, StreamReader).Close()
        End Sub
        ''' <summary>
        ''' Accepts any Stream, and closing an already closed stream does not throw.
        ''' </summary>
        Friend Sub CloseStream(ByVal stream As Object)
            CType(stream, Stream).Close()
        End Sub
        ''' <summary>
        ''' EncryptValue uses this wrapper: the key lives only in the cipher passed in.
        ''' </summary>
        Friend Function GetNamedValue(ByVal cipher As Object, ByVal text As Object) As Object
            GetNamedValue = CType(cipher, Global.Crypto.StringCipher).Encrypt(CStr(text))
        End Function
        ''' <summary>
        ''' dtn uses this wrapper. The key is passed both to the cipher it receives and as the
        ''' second argument of EncryptWithDes.
        ''' </summary>
        Friend Function GetNamedValueWithArg(ByVal cipher As Object, ByVal text As Object, ByVal key As Object) As Object
            GetNamedValueWithArg = CType(cipher, Global.Crypto.StringCipher).EncryptWithDes(CStr(text), CStr(key))
        End Function
        ''' <summary>
        ''' The Error statement raises the run-time error for number. The exception is caught and
        ''' returned, so the caller receives an Exception object instead of a throw.
        ''' </summary>
        Friend Function CreateError(ByVal number As Integer) As Object
            Try
                Error number
            Catch ex As Exception
                Return ex
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' dto uses this wrapper. It decrypts with DecryptWithDes, so the key must match the one
        ''' dtn used.
        ''' </summary>
        Friend Function SetNamedValue(ByVal cipher As Object, ByVal text As Object, ByVal key As Object) As Object
            SetNamedValue = CType(cipher, Global.Crypto.StringCipher).DecryptWithDes(CStr(text), CStr(key))
        End Function
        ''' <summary>
        ''' DecryptValue uses this wrapper, which reverses the Encrypt call in GetNamedValue.
        ''' </summary>
        Friend Function GetNamedItem(ByVal cipher As Object, ByVal text As Object) As Object
            GetNamedItem = CType(cipher, Global.Crypto.StringCipher).Decrypt(CStr(text))
        End Function
        ''' <summary>
        ''' Returns My.Computer, not a registry key. GetRegistry and then GetCurrentUserRegistry
        ''' lead from it to the same current-user root the registry methods open directly.
        ''' </summary>
        Friend Function GetRootKey() As Object
            GetRootKey = My.Computer
        End Function
        ''' <summary>
        ''' My.Computer's type derives from ServerComputer, so this cast succeeds for GetRootKey's
        ''' result.
        ''' </summary>
        Friend Function GetRegistry(ByVal computer As Object) As Object
            GetRegistry = CType(computer, Microsoft.VisualBasic.Devices.ServerComputer).Registry
        End Function
        ''' <summary>
        ''' registry must be the RegistryProxy from GetRegistry. CurrentUser is the
        ''' HKEY_CURRENT_USER root.
        ''' </summary>
        Friend Function GetCurrentUserRegistry(ByVal registry As Object) As Object
            GetCurrentUserRegistry = CType(registry, Microsoft.VisualBasic.MyServices.RegistryProxy).CurrentUser
        End Function
        ''' <summary>
        ''' Returns Nothing for a missing subkey, which is the case the registry methods test before
        ''' creating the subkey.
        ''' </summary>
        Friend Function OpenSubKey2(ByVal key As Object, ByVal name As Object, ByVal writable As Boolean) As Object
            OpenSubKey2 = CType(key, Microsoft.Win32.RegistryKey).OpenSubKey(CStr(name), writable)
        End Function
        ''' <summary>
        ''' Opens the subkey for writing if it exists, and creates it otherwise.
        ''' </summary>
        Friend Function CreateSubKey2(ByVal key As Object, ByVal name As Object) As Object
            CreateSubKey2 = CType(key, Microsoft.Win32.RegistryKey).CreateSubKey(CStr(name))
        End Function
        ''' <summary>
        ''' Returns Nothing for a missing value name instead of throwing.
        ''' </summary>
        Friend Function GetRegistryValue(ByVal key As Object, ByVal name As Object) As Object
            GetRegistryValue = CType(key, Microsoft.Win32.RegistryKey).GetValue(CStr(name))
        End Function
        ''' <summary>
        ''' Numbers and Booleans become their text and Nothing stays Nothing. A type with no
        ''' conversion to String throws InvalidCastException.
        ''' </summary>
        Friend Function ToText(ByVal value As Object) As Object
            ToText = CType(value, System.String)
        End Function
        ''' <summary>
        ''' The registry kind is chosen from the .NET type of value, as in the Write methods above.
        ''' </summary>
        Friend Sub SetRegistryValue(ByVal key As Object, ByVal name As Object, ByVal value As Object)
            CType(key, Microsoft.Win32.RegistryKey).SetValue(CStr(name), value)
        End Sub
        ''' <summary>
        ''' This is the general form of the Replace calls in ReplaceTextInFile. Example: 'a-b-c'
        ''' with find '-', replacement '', start 1 and count -1 gives 'abc'. When start is above 1,
        ''' the returned string begins at start and drops the text before it.
        ''' </summary>
        Friend Function ReplaceText(ByVal text As Object, ByVal find As Object, ByVal replacement As Object, ByVal start As Integer, ByVal count As Integer, ByVal compare As CompareMethod) As Object
            ReplaceText = Replace(CStr(text), CStr(find), CStr(replacement), start, count, compare)
        End Function
        ''' <summary>
        ''' info must be a FileInfo. Length is in bytes and throws if the file is gone.
        ''' </summary>
        Friend Function GetFileLength(ByVal info As Object) As Long
            GetFileLength = CType(info, FileInfo).Length
        End Function
        ''' <summary>
        ''' Forces a full collection, the same call that IsFileNonEmpty makes on each return.
        ''' </summary>
        Friend Sub CollectGarbage()
            System.GC.Collect()
        End Sub
        ''' <summary>
        ''' separators must be a Char array. Adjacent separators produce empty entries, so splitting
        ''' 'a\\b' on '\' gives 'a', '' and 'b'.
        ''' </summary>
        Friend Function SplitText(ByVal text As Object, ByVal separators As Object) As Object
            SplitText = CStr(text).Split(CType(separators, Char()))
        End Function
        ''' <summary>
        ''' Removes white space at both ends only, the trimming EnsureDirectories applies to each
        ''' segment.
        ''' </summary>
        Friend Function TrimText(ByVal text As Object) As Object
            TrimText = CStr(text).Trim()
        End Function
        ''' <summary>
        ''' Nothing in any position becomes '', so the result is never Nothing.
        ''' </summary>
        Friend Function ConcatThree(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Object
            ConcatThree = String.Concat(CStr(first), CStr(second), CStr(third))
        End Function
        ''' <summary>
        ''' Returns False for a missing folder or a bad path instead of throwing.
        ''' </summary>
        Friend Function DirectoryExists(ByVal path As Object) As Boolean
            DirectoryExists = Directory.Exists(CStr(path))
        End Function
        ''' <summary>
        ''' Creates any missing parent folders as well, and does not fail when the folder already
        ''' exists; it returns the folder's DirectoryInfo.
        ''' </summary>
        Friend Function CreateDirectory(ByVal path As Object) As Object
            CreateDirectory = Directory.CreateDirectory(CStr(path))
        End Function
        ''' <summary>
        ''' Simply forwards to IsFileNonEmpty, so the same exception rules apply.
        ''' </summary>
        Friend Function CheckFile(ByVal path As Object) As Boolean
            CheckFile = IsFileNonEmpty(path)
        End Function
        ''' <summary>
        ''' Simply forwards to EnsureDirectories, so nothing happens when the file already exists.
        ''' </summary>
        Friend Sub ProcessPath(ByVal path As Object)
            EnsureDirectories(path)
        End Sub
        ''' <summary>
        ''' No exception is raised when the file is absent.
        ''' </summary>
        Friend Sub DeleteFile(ByVal path As Object)
            File.Delete(CStr(path))
        End Sub
        ''' <summary>
        ''' With overwrite False, an existing target makes File.Copy throw.
        ''' </summary>
        Friend Sub CopyFile(ByVal source As Object, ByVal target As Object, ByVal overwrite As Boolean)
            File.Copy(CStr(source), CStr(target), overwrite)
        End Sub
        ''' <summary>
        ''' The same CreateObject call ExecuteSteps makes, with the server name converted through
        ''' CStr.
        ''' </summary>
        Friend Function CreateComObject(ByVal progId As Object, ByVal serverName As Object) As Object
            CreateComObject = CreateObject(CStr(progId), CStr(serverName))
        End Function
        ''' <summary>
        ''' Returns its argument unchanged.
        ''' </summary>
        Friend Function GetObjectValue(ByVal value As Object) As Object
            GetObjectValue = value
        End Function
        ''' <summary>
        ''' Only target, memberName and arguments are used. argumentNames, typeArguments, copyBack,
        ''' targetType and ignoreReturn are ignored, and the member's return value is always passed
        ''' back. arguments must be an Object array, or the CType throws.
        ''' </summary>
        Friend Function CallLate(ByVal target As Object, ByVal targetType As System.Type, ByVal memberName As Object, ByVal arguments As Object, ByVal argumentNames As Object, ByVal typeArguments As Object, ByVal copyBack As Object, ByVal ignoreReturn As Boolean) As Object
            CallLate = CallByName(target, CStr(memberName), CallType.Method, CType(arguments, Object()))
        End Function
        ''' <summary>
        ''' Nothing counts as length 0.
        ''' </summary>
        Friend Function GetLength(ByVal text As Object) As Integer
            GetLength = Len(CStr(text))
        End Function
        ''' <summary>
        ''' CInt rounds halves to even, so 2.5 gives 2 and 3.5 gives 4. A numeric string is parsed,
        ''' and anything that is not a number throws.
        ''' </summary>
        Friend Function ToInt(ByVal value As Object) As Integer
            ToInt = CInt(value)
        End Function
        ''' <summary>
        ''' Mid is 1-based. A start beyond the end gives '', and a length past the end is cut to
        ''' what remains.
        ''' </summary>
        Friend Function GetSubstring(ByVal text As Object, ByVal start As Integer, ByVal length As Integer) As Object
            GetSubstring = Mid(CStr(text), start, length)
        End Function
        ''' <summary>
        ''' Only the first character counts. An empty string makes Asc throw ArgumentException.
        ''' </summary>
        Friend Function GetCharCode(ByVal text As Object) As Integer
            GetCharCode = Asc(CStr(text))
        End Function
        ''' <summary>
        ''' textCompare is ignored. The late-bound &gt; compares numbers numerically and strings by
        ''' the file's compare option, and it returns the Boolean as Object.
        ''' </summary>
        Friend Function IsGreater(ByVal first As Object, ByVal second As Object, ByVal textCompare As Boolean) As Object
            IsGreater = first > second
        End Function
        ''' <summary>
        ''' textCompare is ignored here as well, so string comparison follows the file's compare
        ''' option.
        ''' </summary>
        Friend Function IsLess(ByVal first As Object, ByVal second As Object, ByVal textCompare As Boolean) As Object
            IsLess = first < second
        End Function
        ''' <summary>
        ''' Booleans give a logical And and integers a bitwise one. Example: 6 And 3 gives 2 (110
        ''' and 011 share only the 010 bit).
        ''' </summary>
        Friend Function AndValues(ByVal first As Object, ByVal second As Object) As Object
            AndValues = first And second
        End Function
        ''' <summary>
        ''' 0 gives False and any other number True. The strings 'True' and 'False' convert by name.
        ''' </summary>
        Friend Function ToBool(ByVal value As Object) As Boolean
            ToBool = CBool(value)
        End Function
        ''' <summary>
        ''' Chr(65) gives 'A'. Codes above 127 are converted through the current code page.
        ''' </summary>
        Friend Function GetChar(ByVal code As Integer) As Char
            GetChar = Chr(code)
        End Function
        ''' <summary>
        ''' Booleans give a logical Or and integers a bitwise one. Example: 6 Or 3 gives 7.
        ''' </summary>
        Friend Function OrValues(ByVal first As Object, ByVal second As Object) As Object
            OrValues = first Or second
        End Function
        ''' <summary>
        ''' Reads a property of target by name through CallByName. ExecuteSteps uses it for the
        ''' table's value list, key list and count; the remaining parameters are ignored.
        ''' </summary>
        Friend Function GetLateValue(ByVal target As Object, ByVal targetType As System.Type, ByVal memberName As Object, ByVal arguments As Object, ByVal argumentNames As Object, ByVal typeArguments As Object, ByVal copyBack As Object) As Object
            GetLateValue = CallByName(target, CStr(memberName), CallType.Get, CType(arguments, Object()))
        End Function
        ''' <summary>
        ''' Late-bound subtraction converts numeric strings, so '5' minus 2 gives 3.
        ''' </summary>
        Friend Function SubtractValues(ByVal first As Object, ByVal second As Object) As Object
            SubtractValues = first - second
        End Function
        ''' <summary>
        ''' Only the first element of arguments is used as the index, and any further elements are
        ''' ignored.
        ''' </summary>
        Friend Function GetLateIndex(ByVal target As Object, ByVal arguments As Object, ByVal argumentNames As Object) As Object
            Dim indexes As Object() = CType(arguments, Object())
            GetLateIndex = target(indexes(0))
        End Function
        ''' <summary>
        ''' The late-bound &lt;= result is converted to Boolean; textCompare is unused.
        ''' </summary>
        Friend Function IsLessOrEqual(ByVal first As Object, ByVal second As Object, ByVal textCompare As Boolean) As Boolean
            IsLessOrEqual = first <= second
        End Function
        ''' <summary>
        ''' &amp; always produces a string, so 1 and 2 give '12', and Nothing becomes ''.
        ''' </summary>
        Friend Function ConcatValues(ByVal first As Object, ByVal second As Object) As Object
            ConcatValues = first & second
        End Function
        ''' <summary>
        ''' A length beyond the text returns the whole text, and a negative length throws
        ''' ArgumentException.
        ''' </summary>
        Friend Function GetLeft(ByVal text As Object, ByVal length As Integer) As Object
            GetLeft = Left(CStr(text), length)
        End Function
    End Module
End Namespace
