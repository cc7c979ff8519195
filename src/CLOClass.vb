''' <summary>
''' Holds one set of CLO settings: an enable flag, a division count, paired per-division work-time
''' and factor tables, and a send flag. Read copies this object's values into another instance, and
''' Write copies another instance's values into this one, cloning the arrays in both directions.
''' IsModified compares two instances to tell whether an edit changed anything.
''' </summary>
Public Class CLOClass
    '---------------------------------------------------------------------------
    ' Manual adjustment
    '---------------------------------------------------------------------------
    Public Property Enabled As Boolean = False      ' CLO Enable or not
    ''' <summary>
    ''' Sets how many leading entries of WorkTime and CLOFactor are compared by IsModified.
    ''' </summary>
    Public Property Division As Integer = 5

    ''' <summary>
    ''' WorkTime(i) pairs with CLOFactor(i) by index; the default times rise to 219 at index 5 and
    ''' then stay flat.
    ''' </summary>
    Public Property WorkTime() As Integer() = { _
            0, 44, 88, 131, 175, _
            219, 219, 219, 219, 219, _
            219, 219, 219, 219, 219, _
            219}                                            ' Work time in MIN from The Beginning of the day
    Public Property CLOFactor() As Integer() = {80, 85, 90, 95, 100, _
                               100, 100, 100, 100, 100, _
                               100, 100, 100, 100, 100, _
                               100}                          ' CLO factor
    Public Property SendCommand As Boolean = True   ' Send or NOT

    Public Function IsModified(ByVal current As CLOClass, ByVal tempCLO As CLOClass)
        If current.Division <> tempCLO.Division Or _
            current.Enabled <> tempCLO.Enabled Or _
            Not current.SendCommand = tempCLO.SendCommand Then
            Return True
        End If

        ' This loop runs only when both Division values are equal, so Division 5 compares indices
        ' 0 to 4 and ignores any later entries.
        For i As Int32 = 0 To current.Division - 1
            If current.WorkTime(i) <> tempCLO.WorkTime(i) Or _
                current.CLOFactor(i) <> tempCLO.CLOFactor(i) Then
                Return True
            End If
        Next i

        Return False
    End Function

    Public Sub Read(ByVal current As CLOClass)
        current.Enabled = Me.Enabled
        current.Division = Me.Division

        ' The arrays are copied, so an element change in one object does not show in the other.
        current.WorkTime = Me.WorkTime.Clone()
        current.CLOFactor = Me.CLOFactor.Clone()
        current.SendCommand = Me.SendCommand
    End Sub

    Public Sub Write(ByVal current As CLOClass)
        Me.Enabled = current.Enabled
        Me.Division = current.Division

        Me.WorkTime = current.WorkTime.Clone()
        Me.CLOFactor = current.CLOFactor.Clone()
        Me.SendCommand = current.SendCommand
    End Sub
End Class
