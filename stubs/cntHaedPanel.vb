' Stand-in for the maker's header panel cntHaedPanel, which is not to be had: title, program id,
' version, and the store, terminal and operator of the session.
Namespace cntHaedPanel

    Public Class cntHeadPanel
        Inherits UserControl

        ''' <summary>0 title, 1 program id, 2 version, 3-8 labels and values of store, terminal and
        ''' operator code, 9 operator name.</summary>
        Public mcntHP_NAME(9) As String

        Private ReadOnly mlblName(9) As Label

        Public Sub New()
            Dim bounds() As Rectangle = {New Rectangle(8, 12, 600, 36), New Rectangle(780, 8, 110, 20), New Rectangle(890, 8, 110, 20),
                New Rectangle(280, 68, 80, 20), New Rectangle(360, 68, 70, 20), New Rectangle(440, 68, 80, 20), New Rectangle(520, 68, 60, 20),
                New Rectangle(590, 68, 70, 20), New Rectangle(660, 68, 70, 20), New Rectangle(730, 68, 270, 20)}
            For i As Integer = 0 To 9
                mlblName(i) = New Label With {.Bounds = bounds(i)}
                Controls.Add(mlblName(i))
            Next
            mlblName(0).Font = New Font(Font.FontFamily, 20, FontStyle.Bold)
        End Sub

        Public Sub mcntHP_Init()
            ReDim mcntHP_NAME(9)
            mcntHP_Disp()
        End Sub

        Public Sub mcntHP_Disp()
            For i As Integer = 0 To 9
                mlblName(i).Text = mcntHP_NAME(i)
            Next
        End Sub
    End Class

End Namespace
