' STAND-IN for the Pribevel library, the client side of the Pribevel HAL, a separate program that
' talks to the hardware. Only the members that this program calls are here.
' The HAL shares 1000 slots of Singles with the programs that read them. This stand-in reads them
' from the memory-mapped file Pribevel_Slots in the system's temp folder: 1000 little-endian
' Singles, slot N at byte 4 * N, created zero-filled when it is missing, so that any process can
' write a signal into a slot while the program runs. A slot that it does not hold (below 0 or past
' 999) reads as 0, as a NaN slot does.
Imports System.IO
Imports System.IO.MemoryMappedFiles

Namespace Pribevel

    Public Module FileNames

        ''' <summary>
        ''' The name with its "\" and "/" turned into this platform's directory separator.
        ''' </summary>
        Public Function PlatformAdjustedFileName(ByVal fileName As String, ByVal second As String) As String
            Return fileName.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
        End Function

    End Module

    Public Class Slots

        Private Const SlotCount As Integer = 1000
        Private Shared ReadOnly m_View As MemoryMappedViewAccessor = _
            MemoryMappedFile.CreateFromFile(Path.Combine(Path.GetTempPath(), "Pribevel_Slots"), _
                                            FileMode.OpenOrCreate, Nothing, 4 * SlotCount).CreateViewAccessor()

        ''' <summary>
        ''' The slot's current value, 0 where it holds NaN or where there is no such slot.
        ''' </summary>
        Public Shared Function ReadSlot_NoNan(ByVal slot As Int32) As Single
            If slot < 0 Or slot >= SlotCount Then Return 0
            Dim v As Single = m_View.ReadSingle(4 * slot)
            If Single.IsNaN(v) Then Return 0
            Return v
        End Function

    End Class

End Namespace
