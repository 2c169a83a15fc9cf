' Fills a drop-down list with the 255 colors from the color table of the active design file in a
' running MicroStation session, plus a leading ByLevel entry, and paints each entry itself as a
' swatch and a label. The constructor attaches to the running application and calls
' Add_DGN_Colors. That method caches the table's packed values in ArrayRGBLongs before it builds
' the items, so ColorIndexToColor and the byte helpers read an array that is already filled. Each
' item is a ColorInfo holding a label, a drawing color and a DGN index, with -1 marking ByLevel.
' The Selected properties read or pick items through these three fields.
Imports System.Drawing.Drawing2D
Public Class DGNColorControl
    Dim PresentCadVersion As String = "MicrostationDGN.ApplicationObjectConnector"
    Dim CADAppCon
    Dim CADAppe As MicroStationDGN.Application
    ''' <summary>
    ''' Packed color values for table indices 0 to 254 (255 slots), filled by Add_DGN_Colors and
    ''' read by ColorIndexToColor.
    ''' </summary>
    Dim ArrayRGBLongs(254) As Long
    ''' <summary>
    ''' Level name whose element color the ByLevel entry shows; it starts as Nothing, so the
    ''' constructor always uses level "0".
    ''' </summary>
    Dim CurrentDGNLevel As String = Nothing
    Public Sub New()

        InitializeComponent()
        ' Any failure here, such as having no running instance for GetObject to attach to, ends
        ' the constructor silently and leaves the list empty.
        Try

            ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
            ' Owner-drawn fixed mode hands the painting of every entry to ComboBox1_DrawItem.
            ComboBox1.DrawMode = DrawMode.OwnerDrawFixed


            ' GetObject with an omitted path attaches to an instance already running under this
            ' ProgID rather than starting a new one.
            CADAppCon = GetObject(, PresentCadVersion)
            If IsNothing(CurrentDGNLevel) Then
                CurrentDGNLevel = "0"
            End If
            Add_DGN_Colors(CurrentDGNLevel)

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Public Sub Add_DGN_Colors(ByVal CurrentLevel As String)
        Dim RVal As Byte = 0, GVal As Byte = 0, BVal As Byte = 0
        Dim newCTable As MicroStationDGN.ColorTable
        Dim C_i As Integer
        CADAppCon = GetObject(, PresentCadVersion)
        ' The table comes from the design file that is active at call time, so calling again after
        ' another file opens rebuilds the list for that file.
        newCTable = CADAppCon.Application.ActiveDesignFile().ExtractColorTable()
        For C_i = 0 To 254
            ArrayRGBLongs(C_i) = newCTable.GetColorAtIndex(C_i)
        Next C_i
        ComboBox1.Items.Clear()
        ' List index 0 is the ByLevel entry with DGNColor -1, and its label and swatch show the
        ' element color of CurrentLevel, so table index n sits at list index n + 1.
        ComboBox1.Items.Add(New ColorInfo("ByLevel (" & GetLevelColor(CurrentLevel) & ")", ColorIndexToColor(CADAppCon, GetLevelColor(CurrentLevel)), -1))
        For C_i = 0 To 254
            RVal = GetR(ArrayRGBLongs(C_i))
            GVal = GetG(ArrayRGBLongs(C_i))
            BVal = GetB(ArrayRGBLongs(C_i))
            ComboBox1.Items.Add(New ColorInfo(C_i.ToString, System.Drawing.Color.FromArgb(RVal, GVal, BVal), C_i))
        Next C_i
    End Sub

    Public Function GetLevelColor(ByVal Level As String) As Long
        Dim lvl As MicroStationDGN.Level
        ' Stays 0 when no level name matches; levels with empty names are skipped.
        GetLevelColor = 0

        For Each lvl In CADAppCon.Application.ActiveDesignFile.Levels

            If (lvl.Name.ToString <> "") Then
                If (lvl.Name = Level) Then
                    GetLevelColor = lvl.ElementColor
                    Exit For
                End If
            End If
        Next lvl
    End Function
    Public Function ColorIndexToColor(ByVal CADAppCon As Object, ByVal ColorIndex As Long) As System.Drawing.Color
        Dim RVal As Byte = 0, GVal As Byte = 0, BVal As Byte = 0
        ' For -1 or any index above 254 the function exits without assigning, so it returns the
        ' default Color value.
        If ColorIndex = -1 Then Exit Function
        If ColorIndex > 254 Then
            Exit Function
        Else
            RVal = GetR(ArrayRGBLongs(ColorIndex))
            GVal = GetG(ArrayRGBLongs(ColorIndex))
            BVal = GetB(ArrayRGBLongs(ColorIndex))
            ColorIndexToColor = System.Drawing.Color.FromArgb(RVal, GVal, BVal)
        End If
    End Function
    Private Sub ExtractRGB(ByVal longColor As Integer, ByVal intRed As Byte, ByVal intGreen As Byte, ByVal intBlue As Byte)
        Dim thecolor As Long = longColor
        intRed = (thecolor Mod 256)
        thecolor \= 256
        intGreen = (thecolor Mod 256)
        thecolor \= 256
        intBlue = (thecolor Mod 256)
    End Sub



    ''' <summary>
    ''' Red sits in the lowest byte, green in the next and blue in the third; for example
    ''' &amp;HFF8040 gives R = &amp;H40 (64), G = &amp;H80 (128) and B = &amp;HFF (255).
    ''' </summary>
    Private Function GetR(ByVal pCol As Long) As Byte
        GetR = pCol Mod &H100
    End Function

    Private Function GetG(ByVal pCol As Long) As Byte
        pCol = pCol \ &H100
        GetG = pCol Mod &H100
    End Function
    Private Function GetB(ByVal pCol As Long) As Byte
        pCol = pCol \ &H100
        pCol = pCol \ &H100
        GetB = pCol Mod &H100
    End Function

    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem
        If e.Index >= 0 Then
            Dim ItemColorInfo As ColorInfo = DirectCast(Me.ComboBox1.Items(e.Index), ColorInfo)
            Dim DGNColor As Integer = DirectCast(Me.ComboBox1.Items(e.Index), ColorInfo).DGNColor
            e.DrawBackground()
            Dim rect As Rectangle = New Rectangle()

            ' The swatch is an 18-pixel-wide box inset 2 pixels from the item's corner, and the
            ' label starts 2 pixels to its right. For example, with Bounds.X = 0 the swatch spans
            ' x 2 to 20 and the text starts at 22, centred vertically in the row.
            rect.X = e.Bounds.X + 2
            rect.Y = e.Bounds.Y + 2
            rect.Width = 18
            rect.Height = (e.Bounds.Height - 5)
            Using colorBrush As New SolidBrush(ItemColorInfo.Color)
                e.Graphics.FillRectangle(colorBrush, rect)
            End Using
            e.Graphics.DrawRectangle(System.Drawing.SystemPens.WindowText, rect)
            Dim Linebr As Brush = Nothing
            ' Selected rows use the highlight text brush so the label stays readable on the
            ' highlight background that DrawBackground painted.
            If ((e.State And DrawItemState.Selected) <> 0) Then
                Linebr = SystemBrushes.HighlightText
            Else
                Linebr = SystemBrushes.WindowText
            End If

            e.Graphics.DrawString(ItemColorInfo.Text, Me.Font, Linebr, e.Bounds.X + rect.X + rect.Width + 2, e.Bounds.Y + (e.Bounds.Height - Me.Font.Height) / 2)
            If ((e.State And DrawItemState.NoFocusRect) = 0) Then
                e.DrawFocusRectangle()
            End If
        End If

    End Sub

    Public Property SelectedItem() As ColorInfo
        Get
            Return DirectCast(Me.ComboBox1.SelectedItem, ColorInfo)
        End Get
        Set(ByVal Value As ColorInfo)
            Me.ComboBox1.SelectedItem = Value
        End Set
    End Property

    Public Property SelectedText() As String
        Get
            ' Returns an empty string when nothing is selected.
            If Me.ComboBox1.SelectedIndex < 0 Then
                Return String.Empty
            End If
            Return Me.SelectedItem.Text
        End Get
        Set(ByVal Value As String)
            ' Selects the first item whose label matches; a value that matches nothing leaves the
            ' selection unchanged.
            For i As Integer = 0 To Me.ComboBox1.Items.Count - 1
                If DirectCast(Me.ComboBox1.Items(i), ColorInfo).Text = Value Then
                    Me.ComboBox1.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

    Public Property SelectedValue() As System.Drawing.Color
        Get
            If Me.ComboBox1.SelectedIndex < 0 Then
                Return Color.White
            End If
            Return Me.SelectedItem.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' The first match wins, so a color equal to the ByLevel swatch selects list index 0
            ' rather than the table entry with the same color.
            For i As Integer = 0 To Me.ComboBox1.Items.Count - 1
                If DirectCast(Me.ComboBox1.Items(i), ColorInfo).Color = Value Then
                    Me.ComboBox1.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property
    Public Property SelectedDGNValue() As Integer
        Get
            ' Returns 0 when nothing is selected, the same value that table index 0 reports.
            If Me.ComboBox1.SelectedIndex < 0 Then
                Return 0
            End If
            Return Me.SelectedItem.DGNColor
        End Get
        Set(ByVal Value As Integer)
            ' Passing -1 selects the ByLevel entry.
            For i As Integer = 0 To Me.ComboBox1.Items.Count - 1
                If DirectCast(Me.ComboBox1.Items(i), ColorInfo).DGNColor = Value Then
                    Me.ComboBox1.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

    Private Sub DGNColorControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Preselects the ByLevel entry, but only if the constructor managed to fill the list.
        If (Me.ComboBox1.Items.Count > 0) Then
            Me.ComboBox1.SelectedIndex = 0
        End If
        ' Stretches the combo box to cover the whole user control.
        ComboBox1.Top = 0
        ComboBox1.Left = 0
        ComboBox1.Width = Me.Width
        ComboBox1.Height = Me.Height
    End Sub

    ''' <summary>
    ''' List item pairing the label drawn by ComboBox1_DrawItem with its swatch color and its DGN
    ''' color index, which is -1 for ByLevel.
    ''' </summary>
    Class ColorInfo
        Private m_Text As String
        Private m_Color As System.Drawing.Color
        Private m_DGNColor As Integer
        Private m_RGBstring As String
        Public Property Text() As String
            Get
                Return Me.m_Text
            End Get
            Set(ByVal Value As String)
                Me.m_Text = Value
            End Set
        End Property
        Public Property Color() As System.Drawing.Color
            Get
                Return Me.m_Color
            End Get
            Set(ByVal Value As System.Drawing.Color)
                Me.m_Color = Value
            End Set
        End Property
        Public Property DGNColor() As Integer
            Get
                Return Me.m_DGNColor
            End Get
            Set(ByVal Value As Integer)
                Me.m_DGNColor = Value
            End Set
        End Property

        Public Sub New(ByVal text As String, ByVal color As System.Drawing.Color, ByVal dgnColor As Integer)
            Me.Text = text
            Me.Color = color
            Me.DGNColor = dgnColor
        End Sub

    End Class
End Class
