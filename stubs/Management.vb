' Stand-in for System.Management (WMI), which does not exist here. It answers the two
' queries frmSplash.GetMyBoxID makes, Win32_LogicalDisk.VolumeSerialNumber and
' Win32_Processor.ProcessorId, from this machine (/etc/machine-id and /proc/cpuinfo).

Namespace System.Management

    ''' <summary>
    ''' Answers WMI lookups from this Linux machine instead of WMI: a ManagementObject fills its
    ''' PropertyDataCollection when it is built, using MachineFacts, which reads the machine id and
    ''' /proc/cpuinfo. ManagementClass.GetInstances builds one such object per physical id. Only
    ''' Win32_LogicalDisk and Win32_Processor are known. A logical disk's volume serial comes from
    ''' the machine id whatever DeviceID is named, so every drive gives the same serial.
    ''' </summary>
    Public Class PropertyData
        Private ReadOnly m_Name As String
        Private ReadOnly m_Value As Object

        Friend Sub New(ByVal name As String, ByVal value As Object)
            m_Name = name
            m_Value = value
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Public ReadOnly Property Value() As Object
            Get
                Return m_Value
            End Get
        End Property
    End Class

    Public Class PropertyDataCollection
        Private ReadOnly m_Props As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)

        Friend Sub Add(ByVal name As String, ByVal value As Object)
            m_Props(name) = New PropertyData(name, value)
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As PropertyData
            Get
                If Not m_Props.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
                Return m_Props(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly m_Props As New PropertyDataCollection()

        ' path is "Class.Key=""value""", e.g. Win32_LogicalDisk.DeviceID="C:"
        Public Sub New(ByVal path As String)
            Dim className As String = path
            Dim key As String = ""
            Dim dot As Integer = path.IndexOf("."c)
            If dot >= 0 Then
                className = path.Substring(0, dot)
                Dim eq As Integer = path.IndexOf("="c, dot)
                If eq >= 0 Then key = path.Substring(eq + 1).Trim(""""c)
            End If
            ' In System.Management, a ManagementObject binds to WMI only when it is first used.
            ' Here, any other class throws at once, in the constructor.
            Select Case className.ToLowerInvariant()
                Case "win32_logicaldisk"
                    m_Props.Add("DeviceID", key)
                    m_Props.Add("VolumeSerialNumber", MachineFacts.VolumeSerialNumber())
                Case "win32_processor"
                    m_Props.Add("ProcessorId", MachineFacts.ProcessorId())
                Case Else
                    Throw New ManagementException("Invalid class")
            End Select
        End Sub

        Public ReadOnly Property Properties() As PropertyDataCollection
            Get
                Return m_Props
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly m_Items As New List(Of ManagementObject)

        Friend Sub Add(ByVal mo As ManagementObject)
            m_Items.Add(mo)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementClass
        Private ReadOnly m_ClassName As String

        Public Sub New(ByVal path As String)
            m_ClassName = path
        End Sub

        ' One instance per processor package (physical id) listed in /proc/cpuinfo.
        Public Function GetInstances() As ManagementObjectCollection
            Dim result As New ManagementObjectCollection()
            Select Case m_ClassName.ToLowerInvariant()
                Case "win32_processor"
                    For i As Integer = 1 To MachineFacts.ProcessorCount()
                        result.Add(New ManagementObject("Win32_Processor"))
                    Next
                Case Else
                    Throw New ManagementException("Invalid class")
            End Select
            Return result
        End Function
    End Class

    Friend Module MachineFacts

        ' Eight hex digits, as Windows shows a volume serial; taken from the machine id.
        Public Function VolumeSerialNumber() As String
            For Each f As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                If File.Exists(f) Then
                    Dim id As String = File.ReadAllText(f).Trim()
                    If id.Length >= 8 Then Return id.Substring(0, 8).ToUpperInvariant()
                End If
            Next
            Throw New ManagementException("Not found")
        End Function

        Private Function CpuInfoFirstBlock() As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In File.ReadAllLines("/proc/cpuinfo")
                If line.Trim() = "" Then
                    If d.Count > 0 Then Exit For
                    Continue For
                End If
                Dim c As Integer = line.IndexOf(":"c)
                If c > 0 Then
                    Dim k As String = line.Substring(0, c).Trim()
                    If Not d.ContainsKey(k) Then d(k) = line.Substring(c + 1).Trim()
                End If
            Next
            Return d
        End Function

        Public Function ProcessorCount() As Integer
            Dim ids As New HashSet(Of String)
            For Each line As String In File.ReadAllLines("/proc/cpuinfo")
                If line.StartsWith("physical id") Then ids.Add(line.Substring(line.IndexOf(":"c) + 1).Trim())
            Next
            Return Math.Max(1, ids.Count)
        End Function

        ' CPUID leaf 1 as Windows reports it: 8 hex digits of the feature bits (EDX) then 8 of the
        ' signature (EAX), both rebuilt from the family, model, stepping and flags in /proc/cpuinfo.
        Public Function ProcessorId() As String
            Dim d As Dictionary(Of String, String) = CpuInfoFirstBlock()
            If d.ContainsKey("cpu family") AndAlso d.ContainsKey("model") AndAlso d.ContainsKey("stepping") Then
                Dim family As Integer = CInt(d("cpu family"))
                Dim model As Integer = CInt(d("model"))
                Dim stepping As Integer = CInt(d("stepping"))
                Dim eax As UInteger = CUInt(stepping And &HF)
                eax = eax Or CUInt((model And &HF) << 4)
                If family >= 15 Then
                    eax = eax Or CUInt(15 << 8)
                    eax = eax Or CUInt(((family - 15) And &HFF) << 20)
                Else
                    eax = eax Or CUInt((family And &HF) << 8)
                End If
                If family = 6 OrElse family >= 15 Then eax = eax Or CUInt(((model >> 4) And &HF) << 16)
                Dim bits() As String = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov",
                                        "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
                Dim flags As New HashSet(Of String)(If(d.ContainsKey("flags"), d("flags"), "").Split(" "c))
                Dim edx As UInteger = 0
                For i As Integer = 0 To 31
                    If bits(i) <> "" AndAlso flags.Contains(bits(i)) Then edx = edx Or (1UI << i)
                Next
                Return edx.ToString("X8") & eax.ToString("X8")
            End If
            ' Other processors (ARM): implementer, variant, part and revision.
            Dim sb As New System.Text.StringBuilder()
            For Each k As String In New String() {"CPU implementer", "CPU variant", "CPU part", "CPU revision"}
                If d.ContainsKey(k) Then sb.Append(d(k).Replace("0x", "").ToUpperInvariant())
            Next
            Return sb.ToString().PadLeft(16, "0"c)
        End Function

    End Module

End Namespace
