' Replacement for the Toub.Sound.Midi library, which no package registry serves. It holds only the
' members that TempoInName calls, and hands the reading of the file to the NAudio.Midi package.

''' <summary>
''' A standard MIDI file read into its tracks. Chunks after the tracks, such as the CASM, OTSc, MDB
''' and MH chunks of a Yamaha style, are not read.
''' </summary>
Public Class MidiSequence

    Private ReadOnly tracks() As MidiTrack

    Private Sub New(ByVal tracks() As MidiTrack)
        Me.tracks = tracks
    End Sub

    ''' <summary>
    ''' Reads fileName. It throws when the file holds no valid MIDI data.
    ''' </summary>
    Public Shared Function Import(ByVal fileName As String) As MidiSequence
        Dim file As New NAudio.Midi.MidiFile(fileName, False)
        Dim read(file.Tracks - 1) As MidiTrack
        For i As Integer = 0 To file.Tracks - 1
            read(i) = New MidiTrack(file.Events(i))
        Next
        Return New MidiSequence(read)
    End Function

    Public Function GetTracks() As MidiTrack()
        Return tracks
    End Function
End Class

''' <summary>
''' The events of one track, in the file's order.
''' </summary>
Public Class MidiTrack

    Public ReadOnly Events As New List(Of MidiEvent)

    Friend Sub New(ByVal source As IList(Of NAudio.Midi.MidiEvent))
        For Each e As NAudio.Midi.MidiEvent In source
            If TypeOf e Is NAudio.Midi.TimeSignatureEvent Then
                Dim ts As NAudio.Midi.TimeSignatureEvent = CType(e, NAudio.Midi.TimeSignatureEvent)
                Events.Add(New TimeSignature(ts.Numerator, ts.Denominator))
            ElseIf TypeOf e Is NAudio.Midi.TempoEvent Then
                Events.Add(New Tempo(CType(e, NAudio.Midi.TempoEvent).MicrosecondsPerQuarterNote))
            Else
                Events.Add(New MidiEvent)
            End If
        Next
    End Sub
End Class

Public Class MidiEvent
End Class

''' <summary>
''' A time signature as the file stores it: the denominator is the power-of-two exponent, 2 for a
''' quarter.
''' </summary>
Public Class TimeSignature
    Inherits MidiEvent

    Public ReadOnly Numerator, Denominator As Integer

    Friend Sub New(ByVal numerator As Integer, ByVal denominator As Integer)
        Me.Numerator = numerator
        Me.Denominator = denominator
    End Sub
End Class

''' <summary>
''' A tempo, in microseconds per quarter note.
''' </summary>
Public Class Tempo
    Inherits MidiEvent

    Public ReadOnly Value As Integer

    Friend Sub New(ByVal value As Integer)
        Me.Value = value
    End Sub
End Class
