' Read-only progress data passed with each ContactExported event. It carries the entry ID just
' written, its 1-based position in the run and the total number of IDs requested.
Namespace QUAVABEX
Public Class ContactExportedEventArgs
    Inherits EventArgs

    Private msEntryID As String

    Private miExportedCount As Integer
    Private miTotalCount As Integer


    Sub New(sEntryID As String, iExportedCount As Integer, iTotalCount As Integer)
        msEntryID = sEntryID
        miExportedCount = iExportedCount
        miTotalCount = iTotalCount
    End Sub

    Public ReadOnly Property EntryID As String
        Get
            Return msEntryID
        End Get
    End Property

    ''' <summary>
    ''' Starts at 1, so the event for the last record has ExportedCount equal to TotalCount.
    ''' </summary>
    Public ReadOnly Property ExportedCount As Integer
        Get
            Return miExportedCount
        End Get
    End Property

    Public ReadOnly Property TotalCount As Integer
        Get
            Return miTotalCount
        End Get
    End Property
End Class
End Namespace
