''' <summary>
''' Opens unit forms modally; frmUnit handles both property notes and smoke date updates, switched
''' by flgNotes before it is shown.
''' </summary>
Module modSubsUnitDetails

    Public Sub udUnitPropertyNotes()

        Dim UnitNotes As New frmUnit

        UnitNotes.flgNotes = True

        UnitNotes.ShowDialog()

    End Sub

    Public Sub udUpdateSmokeDate()

        Dim UnitNotes As New frmUnit

        UnitNotes.flgNotes = False

        UnitNotes.ShowDialog()

    End Sub

    Public Sub udSmokeDetectorReport()

        Dim SmokeDetectorReport As New frmSmokeDetectorReport

        SmokeDetectorReport.ShowDialog()


    End Sub


End Module
