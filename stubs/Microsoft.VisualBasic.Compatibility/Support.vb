' Replacement of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6.Support), written
' for this project from its callers: list item text, twips/pixel conversions, bold font. Being a module,
' its members are also reached as VB6.Name.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        Private dpiX_ As Single = 0
        Private dpiY_ As Single = 0

        Private Sub ReadDpi()
            If dpiX_ > 0 Then Return
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    dpiX_ = g.DpiX
                    dpiY_ = g.DpiY
                End Using
            Catch
            End Try
            If dpiX_ <= 0 Then dpiX_ = 96
            If dpiY_ <= 0 Then dpiY_ = 96
        End Sub

        Public Function TwipsPerPixelX() As Single
            ReadDpi()
            Return 1440.0F / dpiX_
        End Function

        Public Function TwipsPerPixelY() As Single
            ReadDpi()
            Return 1440.0F / dpiY_
        End Function

        Public Function TwipsToPixelsX(X As Double) As Double
            Return X / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(Y As Double) As Double
            Return Y / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        Public Function GetItemString(LB As ListBox, Index As Integer) As String
            Return LB.GetItemText(LB.Items(Index))
        End Function

        Public Function GetItemString(CB As ComboBox, Index As Integer) As String
            Return CB.GetItemText(CB.Items(Index))
        End Function

        Public Sub SetItemString(LB As ListBox, Index As Integer, Item As String)
            LB.Items(Index) = Item
        End Sub

        Public Sub SetItemString(CB As ComboBox, Index As Integer, Item As String)
            CB.Items(Index) = Item
        End Sub

        Public Function FontChangeBold(CurrentFont As Font, Bold As Boolean) As Font
            ' A selection has no font where its fonts differ (Mono's RichTextBox gives none where a
            ' bold run ends): it takes the default font.
            If CurrentFont Is Nothing Then CurrentFont = Control.DefaultFont
            Dim style As FontStyle = If(Bold, CurrentFont.Style Or FontStyle.Bold, CurrentFont.Style And Not FontStyle.Bold)
            Return New Font(CurrentFont, style)
        End Function

    End Module

End Namespace
