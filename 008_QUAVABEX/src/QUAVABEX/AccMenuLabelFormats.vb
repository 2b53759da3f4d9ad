' Reads label layout counts for a given format index from the shared document-format parameters
' and returns each count as a string. Columns and rows are read as a pair from parameter slots 0
' and 1, and cells across and down as a pair from slots 2 and 3. When a pair fails the check, both
' of its values fall back to 1.
Namespace QUAVABEX
Public Class AccMenuLabelFormats
    Inherits AccMenuDocFormatsBase

    ''' <summary>
    ''' Slot positions passed to DocParamAsPositiveInt. Each property reads both members of its pair
    ''' so that the fallback can judge them together.
    ''' </summary>
    Private Const mcDocParamIndex_NumberOfColumns As Integer = 0
    Private Const mcDocParamIndex_NumberOfRows As Integer = 1
    Private Const mcDocParamIndex_CellsAcross As Integer = 2
    Private Const mcDocParamIndex_CellsDown As Integer = 3

    Public Sub New()
        DocFormatType = AccMenuConstants.DocFormatType_Enum.Label
    End Sub

    ''' <summary>
    ''' As the default property, obj(i) returns the column count. A width of 0 or less, or a
    ''' negative height, resets both values to 1, so width 0 with height 4 gives "1". Width 3 with
    ''' height 0 passes the check and gives "3". The Integer is converted to the String return type
    ''' on return.
    ''' </summary>
    Default Public ReadOnly Property NumberOfColumns(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            Dim lWidth As Integer = DocParamAsPositiveInt(lIndex, mcDocParamIndex_NumberOfColumns)
            Dim lHeight As Integer = DocParamAsPositiveInt(lIndex, mcDocParamIndex_NumberOfRows)
            If (lWidth <= 0 Or lHeight < 0) Then
                lWidth = 1
                lHeight = 1
            End If
            Return lWidth
        End Get
    End Property  'NumberOfColumns(ByVal lIndex As Integer) As String (read-only property)

    ''' <summary>
    ''' Uses the same pair and the same fallback as NumberOfColumns but returns the height, so width
    ''' 3 with height 0 returns "0" and width 0 with height 4 returns "1".
    ''' </summary>
    Public ReadOnly Property NumberOfRows(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            Dim lWidth As Integer = DocParamAsPositiveInt(lIndex, mcDocParamIndex_NumberOfColumns)
            Dim lHeight As Integer = DocParamAsPositiveInt(lIndex, mcDocParamIndex_NumberOfRows)
            If (lWidth <= 0 Or lHeight < 0) Then
                lWidth = 1
                lHeight = 1
            End If
            Return lHeight
        End Get
    End Property  'NumberOfRows(ByVal lIndex As Integer) As String (read-only property)

    ''' <summary>
    ''' Applies the same width and height rule to slots 2 and 3 and returns the across value.
    ''' </summary>
    Public ReadOnly Property CellsAcross(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            Dim lWidth As Integer = DocParamAsPositiveInt(lIndex, mcDocParamIndex_CellsAcross)
            Dim lHeight As Integer = DocParamAsPositiveInt(lIndex, mcDocParamIndex_CellsDown)
            If (lWidth <= 0 Or lHeight < 0) Then
                lWidth = 1
                lHeight = 1
            End If
            Return lWidth
        End Get
    End Property  'CellsAcross(ByVal lIndex As Integer) As String (read-only property)

    ''' <summary>
    ''' Returns the down value of the slot 2 and 3 pair, which also falls back to 1 when the across
    ''' value is 0 or less.
    ''' </summary>
    Public ReadOnly Property CellsDown(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            Dim lWidth As Integer = DocParamAsPositiveInt(lIndex, mcDocParamIndex_CellsAcross)
            Dim lHeight As Integer = DocParamAsPositiveInt(lIndex, mcDocParamIndex_CellsDown)
            If (lWidth <= 0 Or lHeight < 0) Then
                lWidth = 1
                lHeight = 1
            End If
            Return lHeight
        End Get
    End Property  'CellsDown(ByVal lIndex As Integer) As String (read-only property)
End Class
End Namespace
