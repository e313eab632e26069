Imports System.IO.MemoryMappedFiles

' ===============================================================================
'  SLOTS: 1000 Singles (slot n at byte n * 4) in one named shared memory block
'  that every program of the suite opens by the same name
' ===============================================================================
Friend Module Slots
    Friend Const SlotsMapName As String = "Theremino_Slots"
    Friend Const SlotsCount As Integer = 1000
    ' Written on exit to tell the readers that the slot sleeps
    Friend ReadOnly NAN_Sleep As Single = Single.NaN

    Private m_Map As MemoryMappedFile
    Private m_Accessor As MemoryMappedViewAccessor

    Friend Sub WriteSlot(ByVal Slot As Integer, ByVal Value As Single)
        If m_Accessor Is Nothing Then
            m_Map = MemoryMappedFile.CreateOrOpen(SlotsMapName, SlotsCount * 4)
            m_Accessor = m_Map.CreateViewAccessor()
        End If
        m_Accessor.Write(Slot * 4, Value)
    End Sub
End Module
