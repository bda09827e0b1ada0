' Stand-in for System.Management (WMI), whose Mono build throws NotImplementedException. It keeps
' the members General calls: ManagementObjectSearcher.Get (a "SELECT ... FROM class" query),
' ManagementClass.GetInstances, ManagementObject's item by property name and
' ManagementObjectCollection. It answers the Win32 classes and properties General reads from this
' machine: Win32_NetworkAdapter (MACAddress, from /sys/class/net), Win32_Processor (Name,
' Manufacturer, ProcessorId, MaxClockSpeed, from /proc/cpuinfo and cpufreq), Win32_BIOS and
' Win32_BaseBoard (from /sys/class/dmi/id where readable). A property with no source is Nothing.
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly _query As String

        ''' <summary>
        ''' The scope is ignored, while System.Management uses it as the WMI namespace to query.
        ''' </summary>
        Public Sub New(ByVal scope As String, ByVal queryString As String)
            _query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            ' Only a bare "SELECT ... FROM class" is accepted, so a WHERE clause fails. The
            ' selected property list is not applied, and every object carries all its properties.
            Dim m As Match = Regex.Match(_query, "^\s*SELECT\s+.+?\s+FROM\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("Invalid query: " & _query)
            Return Win32.Instances(m.Groups(1).Value)
        End Function
    End Class

    Public Class ManagementClass
        Private ReadOnly _class As String

        Public Sub New(ByVal path As String)
            _class = path.Substring(path.LastIndexOf(":"c) + 1)
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return Win32.Instances(_class)
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly _props As Dictionary(Of String, Object)

        Friend Sub New(ByVal props As Dictionary(Of String, Object))
            _props = New Dictionary(Of String, Object)(props, StringComparer.OrdinalIgnoreCase)
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim v As Object = Nothing
                ' An unknown property name gives Nothing here, unlike System.Management, which
                ' throws ManagementException.
                _props.TryGetValue(propertyName, v)
                Return v
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject)

        Private ReadOnly _items As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            _items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    ''' <summary>Reads the instances of the Win32 classes from this machine.</summary>
    Friend Module Win32
        ' CPUID leaf 1 EDX bits, in the names /proc/cpuinfo gives them ("" for reserved bits).
        Private ReadOnly EdxFlags() As String = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep",
            "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss",
            "ht", "tm", "ia64", "pbe"}

        Friend Function Instances(ByVal cls As String) As ManagementObjectCollection
            Dim l As New List(Of Dictionary(Of String, Object))
            Select Case cls.ToLowerInvariant
                Case "win32_networkadapter" : l = NetworkAdapters()
                Case "win32_processor" : l = Processors()
                Case "win32_bios"
                    l.Add(New Dictionary(Of String, Object) From {
                        {"Manufacturer", Dmi("bios_vendor")}, {"SMBIOSBIOSVersion", Dmi("bios_version")},
                        {"SerialNumber", Dmi("product_serial")}, {"ReleaseDate", CimDate(Dmi("bios_date"))}})
                Case "win32_baseboard"
                    l.Add(New Dictionary(Of String, Object) From {
                        {"Manufacturer", Dmi("board_vendor")}, {"SerialNumber", Dmi("board_serial")}})
                Case Else
                    ' Throws ArgumentException, where System.Management throws ManagementException
                    ' for an invalid class.
                    Throw New ArgumentException("Invalid class: " & cls)
            End Select
            Return New ManagementObjectCollection(l.Select(Function(p) New ManagementObject(p)).ToList())
        End Function

        Private Function ReadText(ByVal file As String) As String
            Try
                Dim s As String = IO.File.ReadAllText(file).Trim
                Return If(s = "", Nothing, s)
            Catch
                Return Nothing
            End Try
        End Function

        Private Function Dmi(ByVal name As String) As String
            Return ReadText("/sys/class/dmi/id/" & name)
        End Function

        ''' <summary>A DMI date (MM/dd/yyyy) as a CIM datetime.</summary>
        Private Function CimDate(ByVal d As String) As String
            Dim dt As Date
            If d Is Nothing OrElse Not Date.TryParseExact(d, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt) Then Return Nothing
            Return dt.ToString("yyyyMMdd") & "000000.000000+000"
        End Function

        ''' <summary>One adapter a /sys/class/net entry; MACAddress upper case with colons, Nothing when it has none.</summary>
        Private Function NetworkAdapters() As List(Of Dictionary(Of String, Object))
            Dim l As New List(Of Dictionary(Of String, Object))
            If Not Directory.Exists("/sys/class/net") Then Return l
            For Each dev As String In Directory.GetFileSystemEntries("/sys/class/net").OrderBy(Function(d) d, StringComparer.Ordinal)
                Dim mac As String = ReadText(Path.Combine(dev, "address"))
                If mac IsNot Nothing AndAlso mac.Replace(":", "").Trim("0"c) = "" Then mac = Nothing
                l.Add(New Dictionary(Of String, Object) From {{"MACAddress", mac?.ToUpperInvariant}})
            Next
            Return l
        End Function

        ''' <summary>One processor a physical id in /proc/cpuinfo.</summary>
        Private Function Processors() As List(Of Dictionary(Of String, Object))
            Dim l As New List(Of Dictionary(Of String, Object)), seen As New HashSet(Of String)
            Dim text As String = ReadText("/proc/cpuinfo")
            If text Is Nothing Then Return l
            For Each block As String In Regex.Split(text.Replace(vbCr, ""), "\n\s*\n")
                Dim f As New Dictionary(Of String, String)
                For Each line As String In block.Split(ChrW(10))
                    Dim i As Integer = line.IndexOf(":"c)
                    If i > 0 Then f(line.Substring(0, i).Trim) = line.Substring(i + 1).Trim
                Next
                Dim id As String = If(f.ContainsKey("physical id"), f("physical id"), "0")
                If Not f.ContainsKey("processor") OrElse Not seen.Add(id) Then Continue For
                l.Add(New Dictionary(Of String, Object) From {
                    {"Name", Field(f, "model name")}, {"Manufacturer", Field(f, "vendor_id")},
                    {"ProcessorId", ProcessorId(f)}, {"MaxClockSpeed", MaxClockSpeed(f("processor"), Field(f, "cpu MHz"))}})
            Next
            Return l
        End Function

        Private Function Field(ByVal f As Dictionary(Of String, String), ByVal key As String) As String
            Dim v As String = Nothing
            If f.TryGetValue(key, v) AndAlso v <> "" Then Return v
            Return Nothing
        End Function

        ''' <summary>
        ''' CPUID leaf 1 EDX (from the flags) and EAX (the signature from family, model and stepping),
        ''' as hex; Nothing where cpuinfo has no x86 fields.
        ''' </summary>
        Private Function ProcessorId(ByVal f As Dictionary(Of String, String)) As String
            Dim family, model, stepping As Integer
            If Not (Integer.TryParse(Field(f, "cpu family"), family) AndAlso Integer.TryParse(Field(f, "model"), model) AndAlso
                    Integer.TryParse(Field(f, "stepping"), stepping)) OrElse Field(f, "flags") Is Nothing Then Return Nothing
            Dim flags As New HashSet(Of String)(f("flags").Split(" "c))
            Dim edx As UInteger = 0
            For b As Integer = 0 To 31
                If EdxFlags(b) <> "" AndAlso flags.Contains(EdxFlags(b)) Then edx = edx Or (1UI << b)
            Next
            Dim eax As UInteger = CUInt(stepping And &HF) Or CUInt((model And &HF) << 4) Or CUInt(Math.Min(family, 15) << 8)
            If family >= 15 Then eax = eax Or CUInt((family - 15) << 20)
            If family >= 6 Then eax = eax Or CUInt((model >> 4) << 16)
            Return edx.ToString("X8") & eax.ToString("X8")
        End Function

        ''' <summary>MHz: cpufreq's maximum where there is one, else the speed cpuinfo gives.</summary>
        Private Function MaxClockSpeed(ByVal cpu As String, ByVal mhz As String) As Object
            Dim khz As UInteger, m As Double
            If UInteger.TryParse(ReadText("/sys/devices/system/cpu/cpu" & cpu & "/cpufreq/cpuinfo_max_freq"), khz) Then Return khz \ 1000UI
            If Double.TryParse(mhz, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, m) Then Return CUInt(Math.Round(m))
            Return Nothing
        End Function
    End Module

End Namespace
