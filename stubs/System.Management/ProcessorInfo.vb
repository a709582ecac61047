' Part of the System.Management stand-in (see SystemManagement.vb): reads this machine's processors
' from /proc/cpuinfo and gives Win32_Processor-like properties. Nothing here is made up: each value
' comes from what the kernel reports, and a processor it cannot describe gets an empty ProcessorId.

Imports System.Globalization

Namespace System.Management

    Friend NotInheritable Class ProcessorInfo

        Private Sub New()
        End Sub

        Friend Const CpuInfoPath As String = "/proc/cpuinfo"

        ' Linux's names of the CPUID leaf 1 EDX feature bits, bit 0 first (Nothing = reserved bit).
        Private Shared ReadOnly EdxFlagNames As String() = {
            "fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce",
            "cx8", "apic", Nothing, "sep", "mtrr", "pge", "mca", "cmov",
            "pat", "pse36", "pn", "clflush", Nothing, "dts", "acpi", "mmx",
            "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}

        ''' <summary>One property set per physical processor package; none if /proc/cpuinfo can't be read.</summary>
        Friend Shared Function ReadProcessors() As List(Of Dictionary(Of String, Object))
            Dim result As New List(Of Dictionary(Of String, Object))()
            Dim text As String
            Try
                text = File.ReadAllText(CpuInfoPath)
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return result
            End Try
            For Each fields As Dictionary(Of String, String) In PackagesOf(text)
                result.Add(ToWin32Processor(fields, result.Count))
            Next
            Return result
        End Function

        ''' <summary>
        ''' Splits cpuinfo text into its blank-line separated blocks and keeps the first block of each
        ''' "physical id". Lines outside "processor" blocks (as "Serial" or "Hardware" on ARM) apply to all.
        ''' </summary>
        Friend Shared Function PackagesOf(text As String) As List(Of Dictionary(Of String, String))
            Dim blocks As New List(Of Dictionary(Of String, String))()
            Dim machineWide As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim current As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each rawLine As String In text.Replace(vbCr, "").Split(ControlChars.Lf)
                If rawLine.Trim().Length = 0 Then
                    If current.Count > 0 Then blocks.Add(current)
                    current = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    Continue For
                End If
                Dim colon As Integer = rawLine.IndexOf(":"c)
                If colon < 0 Then Continue For
                Dim key As String = rawLine.Substring(0, colon).Trim()
                Dim value As String = rawLine.Substring(colon + 1).Trim()
                If key.Length > 0 AndAlso Not current.ContainsKey(key) Then current(key) = value
            Next
            If current.Count > 0 Then blocks.Add(current)

            Dim cpuBlocks As New List(Of Dictionary(Of String, String))()
            For Each block As Dictionary(Of String, String) In blocks
                If block.ContainsKey("processor") Then
                    cpuBlocks.Add(block)
                Else
                    For Each kv As KeyValuePair(Of String, String) In block
                        If Not machineWide.ContainsKey(kv.Key) Then machineWide(kv.Key) = kv.Value
                    Next
                End If
            Next
            ' Some kernels (e.g. older ARM) print one block with no "processor" line.
            If cpuBlocks.Count = 0 AndAlso machineWide.Count > 0 Then cpuBlocks.Add(New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase))

            Dim packages As New List(Of Dictionary(Of String, String))()
            Dim seen As New HashSet(Of String)(StringComparer.Ordinal)
            For Each block As Dictionary(Of String, String) In cpuBlocks
                Dim physicalId As String = Nothing
                If Not block.TryGetValue("physical id", physicalId) Then physicalId = "0"
                If Not seen.Add(physicalId) Then Continue For
                For Each kv As KeyValuePair(Of String, String) In machineWide
                    If Not block.ContainsKey(kv.Key) Then block(kv.Key) = kv.Value
                Next
                packages.Add(block)
            Next
            Return packages
        End Function

        Friend Shared Function ToWin32Processor(fields As Dictionary(Of String, String), index As Integer) As Dictionary(Of String, Object)
            Dim props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            props("DeviceID") = "CPU" & index.ToString(CultureInfo.InvariantCulture)
            props("ProcessorId") = ProcessorIdOf(fields)
            props("Name") = FirstOf(fields, "model name", "Processor", "cpu model", "cpu")
            props("Manufacturer") = FirstOf(fields, "vendor_id", "CPU implementer")
            Return props
        End Function

        Private Shared Function FirstOf(fields As Dictionary(Of String, String), ParamArray keys As String()) As String
            For Each key As String In keys
                Dim value As String = Nothing
                If fields.TryGetValue(key, value) AndAlso value.Length > 0 Then Return value
            Next
            Return String.Empty
        End Function

        ''' <summary>
        ''' x86: the same 16 hex digits Windows shows, CPUID leaf 1 EDX (feature flags) then EAX
        ''' (signature), rebuilt from "flags", "cpu family", "model" and "stepping".
        ''' Otherwise the kernel's "Serial" if it is not all zeros, else the ARM main ID register rebuilt
        ''' from the "CPU implementer/variant/part/revision" fields; else empty.
        ''' </summary>
        Friend Shared Function ProcessorIdOf(fields As Dictionary(Of String, String)) As String
            Dim flags As String = Nothing
            Dim family, model, stepping As Long
            If fields.TryGetValue("flags", flags) AndAlso
               TryNumber(FirstOf(fields, "cpu family"), family) AndAlso
               TryNumber(FirstOf(fields, "model"), model) Then
                If Not TryNumber(FirstOf(fields, "stepping"), stepping) Then stepping = 0
                Return Edx(flags).ToString("X8", CultureInfo.InvariantCulture) &
                       Signature(family, model, stepping).ToString("X8", CultureInfo.InvariantCulture)
            End If

            Dim serial As String = FirstOf(fields, "Serial")
            If serial.Length > 0 AndAlso serial.Trim("0"c).Length > 0 Then Return serial.ToUpperInvariant()

            Dim implementer, cpuVariant, part, revision As Long
            If TryNumber(FirstOf(fields, "CPU implementer"), implementer) AndAlso
               TryNumber(FirstOf(fields, "CPU part"), part) Then
                If Not TryNumber(FirstOf(fields, "CPU variant"), cpuVariant) Then cpuVariant = 0
                If Not TryNumber(FirstOf(fields, "CPU revision"), revision) Then revision = 0
                Dim midr As Long = ((implementer And &HFF) << 24) Or ((cpuVariant And &HF) << 20) Or
                                   (&HFL << 16) Or ((part And &HFFF) << 4) Or (revision And &HF)
                Return midr.ToString("X8", CultureInfo.InvariantCulture)
            End If
            Return String.Empty
        End Function

        Friend Shared Function Edx(flags As String) As UInteger
            Dim present As New HashSet(Of String)(flags.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries), StringComparer.OrdinalIgnoreCase)
            Dim value As UInteger = 0UI
            For bit As Integer = 0 To EdxFlagNames.Length - 1
                Dim name As String = EdxFlagNames(bit)
                If name IsNot Nothing AndAlso present.Contains(name) Then value = value Or (1UI << bit)
            Next
            Return value
        End Function

        ''' <summary>CPUID leaf 1 EAX from the family, model and stepping the kernel decoded from it.</summary>
        Friend Shared Function Signature(family As Long, model As Long, stepping As Long) As UInteger
            Dim baseFamily As Long = If(family >= &HF, &HF, family)
            Dim extFamily As Long = If(family >= &HF, family - &HF, 0)
            Dim baseModel As Long = model And &HF
            Dim extModel As Long = (model >> 4) And &HF
            Dim eax As Long = (stepping And &HF) Or (baseModel << 4) Or ((baseFamily And &HF) << 8) Or
                              (extModel << 16) Or ((extFamily And &HFF) << 20)
            Return CUInt(eax)
        End Function

        ''' <summary>Decimal, or hexadecimal with a 0x prefix.</summary>
        Private Shared Function TryNumber(text As String, ByRef value As Long) As Boolean
            If text Is Nothing Then Return False
            text = text.Trim()
            If text.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                Return Long.TryParse(text.Substring(2), NumberStyles.AllowHexSpecifier, CultureInfo.InvariantCulture, value)
            End If
            Return Long.TryParse(text, NumberStyles.None, CultureInfo.InvariantCulture, value)
        End Function
    End Class

End Namespace
