' Stand-in for WMI's System.Management, which Mono does not implement: only what TorneFen calls.
' ManagementClass("Win32_Processor").GetInstances() gives one ManagementObject per physical
' processor of this machine, read from /proc/cpuinfo, with ProcessorID formed as Windows forms it.
Imports System.IO

Public Class ManagementClass
    ' The CPUID leaf-1 EDX feature bits, from bit 0 up, by their /proc/cpuinfo names.
    Private Shared ReadOnly EdxFlags As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce",
        "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "",
        "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}

    Private ReadOnly _path As String

    Public Sub New(path As String)
        _path = path
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        ' Any class path other than Win32_Processor throws NotSupportedException here, whereas the
        ' real ManagementClass can enumerate any WMI class.
        If _path <> "Win32_Processor" Then Throw New NotSupportedException(_path)
        Dim result As New ManagementObjectCollection()
        Dim seen As New HashSet(Of String)
        For Each block In File.ReadAllText("/proc/cpuinfo").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim info As New Dictionary(Of String, String)
            For Each line In block.Split(ChrW(10))
                Dim colon = line.IndexOf(":"c)
                If colon > 0 Then info(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Next
            Dim physicalId As String = Nothing
            info.TryGetValue("physical id", physicalId)
            If info.Count > 0 AndAlso seen.Add(If(physicalId, "")) Then result.Add(New ManagementObject(ProcessorId(info)))
        Next
        Return result
    End Function

    Private Shared Function ProcessorId(info As Dictionary(Of String, String)) As String
        If info.ContainsKey("flags") Then
            Dim flags = info("flags").Split(" "c)
            Dim edx As UInteger = 0
            For bit = 0 To 31
                If EdxFlags(bit) <> "" AndAlso Array.IndexOf(flags, EdxFlags(bit)) >= 0 Then edx = edx Or (1UI << bit)
            Next
            Dim family = CUInt(info("cpu family")), model = CUInt(info("model"))
            Dim eax As UInteger = CUInt(info("stepping")) Or (model And 15UI) << 4 Or (model >> 4) << 16
            eax = eax Or If(family < 15, family << 8, 15UI << 8 Or (family - 15UI) << 20)
            Return edx.ToString("X8") & eax.ToString("X8")
        End If
        Dim midr As UInteger = Field(info, "CPU implementer") << 24 Or Field(info, "CPU variant") << 20 Or
            (Field(info, "CPU architecture") And 15UI) << 16 Or Field(info, "CPU part") << 4 Or Field(info, "CPU revision")
        Return midr.ToString("X16")
    End Function

    Private Shared Function Field(info As Dictionary(Of String, String), name As String) As UInteger
        Dim value As String = Nothing
        If Not info.TryGetValue(name, value) Then Return 0
        Return If(value.StartsWith("0x"), Convert.ToUInt32(value, 16), CUInt(Val(value)))
    End Function
End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)
End Class

Public Class ManagementObject
    Private ReadOnly _properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(processorId As String)
        ' Each object carries ProcessorId alone, unlike a real Win32_Processor instance, which
        ' exposes many more properties.
        _properties("ProcessorId") = processorId
    End Sub

    Default Public ReadOnly Property Item(propertyName As String) As Object
        Get
            ' Asking for any other property throws KeyNotFoundException from the dictionary,
            ' unlike the real indexer, which throws ManagementException.
            Return _properties(propertyName)
        End Get
    End Property
End Class
