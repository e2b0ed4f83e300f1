' Reads a number from a small field of another window and shows it, with ratios derived from it,
' on this form's labels. CaptureRegion prints the client area at WindowHandle, crops the field at
' PotFieldLocation scaled to the window size, and hands the crop to WriteAsciiFrame.
' WriteAsciiFrame turns each pixel into "*" (ink) or " " (blank), transposes the rows into columns
' and passes them to ProcessLines. ProcessLines locates the field's columns, decodes them into a
' string, parses it into PotAmount and writes the labels using CallAmount and CollectedCodes.
' CaptureWidth, set in CaptureRegion, picks which finder and decoder run, and TableTheme picks
' crop size, ink rule and pattern set.
Imports System.IO
Imports System.Globalization
Imports System.Text
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices


Namespace PsHndWtchr
Partial Public Class FrmPanel1
    Inherits Form

    ''' <summary>
    ''' Only its Count is read here. It must be assigned before ProcessLines runs, because a Nothing
    ''' list throws at the final Select Case, and WriteAsciiFrame's Catch then logs the error.
    ''' </summary>
    Private CollectedCodes As List(Of String)
    ''' <summary>
    ''' ProcessLines sets PotAmount to the parsed value, to 0 when parsing fails, or to -10 when no
    ''' field is found. CallAmount is only read in this file.
    ''' </summary>
    Private PotAmount, CallAmount As Double
    ''' <summary>
    ''' A retry value of 1 marks a recapture, and neither this method nor WriteAsciiFrame starts
    ''' another capture from it. Any exception ends the capture silently in the empty Catch.
    ''' </summary>
    Private Sub CaptureRegion(ByVal retry As Integer)
        Try
            Dim bounds As AppStateModule.IntBounds
            If Not NativeMethods.GetClientRect(Me.WindowHandle, bounds) Then Return
            ' When the width is under 100 px the rect is read once more, but its size is not
            ' checked again. The width range below still filters it.
            If bounds.Right - bounds.Left < 100 Then If Not NativeMethods.GetClientRect(Me.WindowHandle, bounds) Then Return
            ' Scale factors are taken against a 792 x 546 reference client area, and VB's / gives
            ' Doubles. Example: a width of 693 gives 693 / 792 = 0.875, so a PotFieldLocation.X of
            ' 400 maps to pixel 350.
            Dim scaleX = (bounds.Right - bounds.Left) / 792
            Dim scaleY = (bounds.Bottom - bounds.Top) / 546
            Me.CaptureWidth = bounds.Right - bounds.Left
            ' Only client widths of 615 to 865 px are captured. Any other width returns without
            ' capturing, and the notice below is shown only the first time.
            Select Case Me.CaptureWidth
                Case 615 To 865
                Case Else
                    ' IsSizeNoticeShown makes the notice appear once rather than on every capture.
                    ' It is set before the modal dialog opens.
                    If Not LookupTables.IsSizeNoticeShown Then
                        LookupTables.IsSizeNoticeShown = True
                        My.Forms.FrmTxtError.Error_List_Figure.Image = SystemIcons.Information.ToBitmap
                        My.Forms.FrmTxtError.Error_List_Txt.Text = Messages.GetText24() & Me.CaptureWidth
                        My.Forms.FrmTxtError.ShowDialog()
                    End If
                    Return
            End Select
            ' A 32bpp ARGB bitmap lets WriteAsciiFrame read each pixel as one Integer.
            Using bmp As New Bitmap(bounds.Right - bounds.Left, bounds.Bottom - bounds.Top, Imaging.PixelFormat.Format32bppArgb)
                Dim gr = Graphics.FromImage(bmp)
                Dim hdc As IntPtr = gr.GetHdc
                Dim blOk = NativeMethods.PrintWindow(Me.WindowHandle, hdc, 1) '0 = Entire window, 1=Client area
                ' A failed print is tried once more. If both attempts fail, the method returns at
                ' the Else below before cropping.
                If Not blOk Then blOk = NativeMethods.PrintWindow(Me.WindowHandle, hdc, 1) '0 = Entire window, 1=Client area
                gr.ReleaseHdc()
                gr.Dispose()
                Thread.Sleep(100)
                If blOk Then
                    ' The result of RedrawWindow only decides whether it is called a second time.
                    ' The capture goes on whether or not either call succeeds.
                    blOk = NativeMethods.RedrawWindow(Me.WindowHandle, System.IntPtr.Zero, System.IntPtr.Zero, &H101)
                    If Not blOk Then NativeMethods.RedrawWindow(Me.WindowHandle, System.IntPtr.Zero, System.IntPtr.Zero, &H101) 'Call this a second time, it seems that it fails when called the first time
                Else
                    Return
                End If
                Dim cutWidth, cutHeight As Integer
                ' The crop size depends on the theme. The first and third theme strings give 84 x
                ' 19, the second gives 74 x 17, and any other theme gives 68 x 17. The third theme
                ' also switches WriteAsciiFrame to a brightness test and selects the other decoder
                ' in ProcessLines.
                If LookupTables.TableTheme.Contains(StringTable.ly(-2064312777)) Then
                    cutWidth = 84
                    cutHeight = 19
                ElseIf LookupTables.TableTheme.Contains(StringTable.ly(-2064312794)) Then
                    cutWidth = 74
                    cutHeight = 17
                ElseIf LookupTables.TableTheme.Contains(StringTable.ly(-2064312816)) Then
                    cutWidth = 84
                    cutHeight = 19
                Else
                    cutWidth = 68
                    cutHeight = 17
                End If

                ' The crop's top-left corner is the stored field location multiplied by the scale
                ' factors. If the rectangle reaches past the bitmap, Clone throws and the outer
                ' Catch ends the capture silently.
                Using bmp2 As Bitmap = bmp.Clone(New System.Drawing.RectangleF(CType(LookupTables.PotFieldLocation.X * scaleX, Integer), CType(LookupTables.PotFieldLocation.Y * scaleY, Integer), cutWidth, cutHeight), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                    If bmp2 IsNot Nothing Then
                        ' WriteAsciiFrame's Boolean result is not used here.
                        Me.WriteAsciiFrame(bmp2, retry)
                        Return
                    Else
                        ' A Nothing crop waits 500 ms and recaptures once with retry 1.
                        Thread.Sleep(500)
                        If retry <> 1 Then Me.CaptureRegion(1)
                        Return
                    End If
                End Using
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The JIT neither inlines nor optimizes this method, so it keeps its own frame in the stack
    ''' when an exception reaches the Catch below.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Private Function WriteAsciiFrame(ByVal e As Bitmap, ByVal retry As Integer) As Boolean
        Try
            ' For 32bpp data the stride equals Width * 4, so copying Width * Height Integers from
            ' Scan0 yields every pixel in row order as one ARGB value.
            Dim bits = e.LockBits(New Rectangle(Point.Empty, e.Size), ImageLockMode.[ReadOnly], PixelFormat.Format32bppArgb)
            Dim bytes As Integer() = New Integer(e.Width * e.Height - 1) {}
            Marshal.Copy(bits.Scan0, bytes, 0, bytes.Length)
            e.UnlockBits(bits)
            Dim sb As New StringBuilder
            Dim lines(e.Height - 1) As String
            ' This is a running pixel index, not a byte count. Starting at -1 and incrementing
            ' before each read, it walks the whole array row by row from element 0.
            Dim intbytesperpixel = -1
            Dim intnumofstars = 0
            ' Third theme: a pixel is ink when R > 175 and G and B are both > 177. Example: (200,
            ' 200, 200) is ink, but (176, 177, 250) is not, because its G is not above 177.
            If LookupTables.TableTheme.Contains(StringTable.ly(-2064312816)) Then
                For y = 0 To e.Height - 1
                    sb.Clear()
                    For x = 0 To e.Width - 1
                        intbytesperpixel += 1
                        If x < e.Width Then
                            Dim col = Color.FromArgb(bytes(intbytesperpixel))
                            If col.R > 175 AndAlso col.G > 177 AndAlso col.B > 177 Then
                                sb.Append("*"c)
                                intnumofstars += 1
                            Else
                                sb.Append(" "c)
                            End If
                        End If
                    Next x
                    lines(y) = sb.ToString
                Next
            Else
                ' Other themes: only an exact opaque black ARGB value counts as ink. Alpha 254 or
                ' RGB (1, 0, 0) are both blank.
                Dim colorBlack = Color.Black.ToArgb()
                For y As Integer = 0 To e.Height - 1
                    sb.Clear()
                    For x As Integer = 0 To e.Width - 1
                        intbytesperpixel += 1
                        If x < e.Width Then
                            If bytes(intbytesperpixel) = colorBlack Then
                                sb.Append("*"c)
                                intnumofstars += 1
                            Else
                                sb.Append(" "c)
                            End If
                        End If
                    Next
                    lines(y) = sb.ToString
                Next
            End If
            ' When no pixel counts as ink, a fresh capture is started, once: a frame of that
            ' capture starts no other. It runs to completion first, and this frame is still
            ' processed afterwards.
            If intnumofstars = 0 AndAlso retry <> 1 Then
                Application.DoEvents()
                Thread.Sleep(500)
                Me.CaptureRegion(1)
            End If
            ' Transposes the rows so that strcolums(x) holds column x from top to bottom, Height
            ' characters long. A 68 x 17 crop gives 68 strings of 17 characters.
            Dim strcolums(e.Width - 1) As String
            'We have all lines, now we need to analyze
            For lnenum = 0 To e.Width - 1
                sb.Clear()
                For linenum2 = 0 To lines.Length - 1
                    Dim strChar = lines(linenum2).Substring(lnenum, 1)
                    sb.Append(strChar)
                Next
                strcolums(lnenum) = sb.ToString
            Next
            ' With fewer than 9 columns, ProcessLines is not called and every label keeps its
            ' text.
            If strcolums.Length < 9 Then Return False
            ' Scans from the right, skipping blank columns and columns that are entirely ink. At
            ' the first mixed column the array is cut to keep it plus one column after it.
            ' Example: with 68 columns and the last mixed one at index 50, the resize gives 52
            ' elements. If no column is mixed, the length stays unchanged.
            Dim stari = New String("*"c, e.Height)
            For strii = strcolums.Length - 1 To 0 Step -1
                If strcolums(strii).Trim.Length > 0 Then
                    If strcolums(strii) = stari Then
                    Else
                        Array.Resize(strcolums, strii + 2)
                        Exit For
                    End If
                End If
            Next
            ' When the last mixed column is the final one, the resize adds a Nothing slot. Filling
            ' it with blanks gives the decoders a blank column to end the last glyph on.
            If strcolums(strcolums.Length - 1) = Nothing Then strcolums(strcolums.Length - 1) = New String(" "c, e.Height)
            Me.ProcessLines(strcolums)
        Catch ex As Exception
            ' An error record is appended to a file under ApplicationDataPath: the suffix, the
            ' application version, the time, the step, routine and subsystem state, and the
            ' exception message.
            Using sw As New StreamWriter(AppStateModule.ApplicationDataPath & StringTable.ly(-2064311377), True)
                sw.WriteLine(StringTable.ly(-2064314684) & Me.LogSuffix)
                sw.WriteLine(StringTable.ly(-2064302960) & My.Application.Info.Version.ToString)
                sw.WriteLine(StringTable.ly(-2064311656) & Now.ToString(CultureInfo.CurrentCulture))
                sw.WriteLine(StringTable.ly(-2064302961) & AppStateModule.LastStep & StringTable.ly(-2064311688) & AppStateModule.LastRoutine & StringTable.ly(-2064311688) & AppStateModule.SubSystemState & StringTable.ly(-2064311699) & ex.Message)
            End Using
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' The width range 615–728 uses FindFieldRowsAlt and the ParseTokens pair, and 729–865 uses
    ''' FindFieldRows and the DecodeSegments pair. Within each range the third theme picks the
    ''' second method of the pair. Nothing catches exceptions here, so they reach WriteAsciiFrame's
    ''' Catch.
    ''' </summary>
    Private Sub ProcessLines(ByVal columns As String())
        Dim strPriceArea() As String = Nothing
        Select Case Me.CaptureWidth
            Case 615 To 728
                strPriceArea = FindFieldRowsAlt(columns)
            Case 729 To 865
                strPriceArea = FindFieldRows(columns)
            Case Else
                Return
        End Select
        ' When no field is found, PotAmount becomes -10 and all labels keep their previous text.
        If strPriceArea Is Nothing Then
            Me.PotAmount = -10
            Return
        End If
        Dim strPrice As String = Nothing
        Select Case Me.CaptureWidth
            Case 615 To 728
                If LookupTables.TableTheme.Contains(StringTable.ly(-2064312816)) Then
                    strPrice = ParseTokensSecondary(strPriceArea)
                Else
                    strPrice = ParseTokensPrimary(strPriceArea)
                End If
            Case 729 To 865
                If LookupTables.TableTheme.Contains(StringTable.ly(-2064312816)) Then
                    strPrice = DecodeSegmentsB(strPriceArea)
                Else
                    strPrice = DecodeSegmentsA(strPriceArea)
                End If
            Case Else
                ' An out-of-range width only logs that width and leaves every label unchanged.
                Using sw As New StreamWriter(AppStateModule.ApplicationDataPath & StringTable.ly(-2064311377), True)
                    sw.WriteLine(StringTable.ly(-2064302989) & Me.CaptureWidth.ToString(CultureInfo.CurrentCulture))
                End Using
                Return
        End Select


        ' The decoders append this string for a glyph they cannot match. One copy at the start, or
        ' else at the end, is dropped, but only one of the two. If the decoder found no glyph,
        ' strPrice is Nothing and this call throws into WriteAsciiFrame's Catch.
        If strPrice.StartsWith(StringTable.ly(-2064315733), StringComparison.Ordinal) Then
            strPrice = strPrice.Remove(0, 1)
        ElseIf strPrice.EndsWith(StringTable.ly(-2064315733), StringComparison.Ordinal) Then
            strPrice = strPrice.Remove(strPrice.Length - 1, 1)
        End If
        ' If an unmatched-glyph string remains anywhere inside, the value is treated as unreadable
        ' in the Else branch.
        If Not strPrice.Contains(StringTable.ly(-2064315733)) Then
            ' Depending on DecimalMark, one of the two narrow marks is removed. In the second case
            ' commas also become dots, because parsing below uses the invariant culture.
            Select Case LookupTables.DecimalMark
                Case StringTable.ly(-2064312555)
                    strPrice = strPrice.Replace(StringTable.ly(-2064311718), String.Empty)
                Case StringTable.ly(-2064311718)
                    strPrice = strPrice.Replace(StringTable.ly(-2064312555), String.Empty).Replace(","c, "."c)
            End Select
            ' The invariant culture with NumberStyles.Any accepts a dot as the decimal point plus
            ' signs and currency. When TryParse fails it still writes 0 into PotAmount.
            If Double.TryParse(strPrice, NumberStyles.Any, NumberFormatInfo.InvariantInfo, Me.PotAmount) Then
                ' The format depends on whether the decimal-mark string is still present. Without
                ' it, the first format is used. With it, amounts of 1000 or more use the first
                ' format and smaller amounts use the second.
                If Not strPrice.Contains(StringTable.ly(-2064312555)) Then
                    GetPotLabel().Text = TextResources.GetString31() & Me.PotAmount.ToString(StringTable.ly(-2064313169), CultureInfo.CurrentCulture)
                Else
                    If Me.PotAmount >= 1000 Then
                        GetPotLabel().Text = TextResources.GetString31() & Me.PotAmount.ToString(StringTable.ly(-2064313169), CultureInfo.CurrentCulture)
                    Else
                        GetPotLabel().Text = TextResources.GetString31() & Me.PotAmount.ToString(StringTable.ly(-2064303015), CultureInfo.CurrentCulture)
                    End If
                End If
            Else
                ' On a failed parse the label shows the fallback text. The log records the theme,
                ' width, field location and decoded string, so a wrong pattern set can be traced.
                Me.PotAmount = 0
                GetPotLabel().Text = TextResources.GetString31() & TextResources.GetString13()
                Using sw As New StreamWriter(AppStateModule.ApplicationDataPath & StringTable.ly(-2064311377), True)
                    sw.WriteLine(StringTable.ly(-2064314684) & Me.LogSuffix)
                    sw.WriteLine(StringTable.ly(-2064311656) & Now.ToString(CultureInfo.CurrentCulture))
                    sw.WriteLine(StringTable.ly(-2064303020) & LookupTables.TableTheme & StringTable.ly(-2064303043) & Me.CaptureWidth.ToString(CultureInfo.CurrentCulture) & StringTable.ly(-2064318229) & LookupTables.PotFieldLocation.X.ToString(CultureInfo.CurrentCulture) & StringTable.ly(-2064318229) & LookupTables.PotFieldLocation.Y.ToString(CultureInfo.CurrentCulture) & StringTable.ly(-2064303063) & strPrice)
                End Using
            End If
        Else
            Me.PotAmount = 0
            GetPotLabel().Text = TextResources.GetString31() & TextResources.GetString13()
            Using sw As New StreamWriter(AppStateModule.ApplicationDataPath & StringTable.ly(-2064311377), True)
                sw.WriteLine(StringTable.ly(-2064314684) & Me.LogSuffix)
                sw.WriteLine(StringTable.ly(-2064311656) & Now.ToString(CultureInfo.CurrentCulture))
                sw.WriteLine(StringTable.ly(-2064303020) & LookupTables.TableTheme & StringTable.ly(-2064303043) & Me.CaptureWidth.ToString(CultureInfo.CurrentCulture) & StringTable.ly(-2064318229) & LookupTables.PotFieldLocation.X.ToString(CultureInfo.CurrentCulture) & StringTable.ly(-2064318229) & LookupTables.PotFieldLocation.Y.ToString(CultureInfo.CurrentCulture) & StringTable.ly(-2064303063) & strPrice)
            End Using
        End If
        ' Whole numbers and amounts of 1000 or more use the first format, and others use the
        ' second. Example: 2.5 uses the second, while 3 and 1200.5 use the first.
        If Me.CallAmount >= 1000 OrElse Me.CallAmount = Math.Truncate(Me.CallAmount) Then
            GetBetLabel().Text = TextResources.GetString04() & Me.CallAmount.ToString(StringTable.ly(-2064313169), CultureInfo.CurrentCulture)
        Else
            GetBetLabel().Text = TextResources.GetString04() & Me.CallAmount.ToString(StringTable.ly(-2064303015), CultureInfo.CurrentCulture)
        End If
        ' The -10 case returned earlier, so PotAmount here is either the parsed value or 0.
        If Me.PotAmount <> 0 Then
            ' Share of CallAmount in the total: CallAmount 20 and PotAmount 80 give 20 / 100 = 0.2.
            GetPercentLabel().Text = (Me.CallAmount / (Me.PotAmount + Me.CallAmount)).ToString(StringTable.ly(-2064303074), CultureInfo.CurrentCulture)
        Else
            GetPercentLabel().Text = TextResources.GetString13()
        End If
        Select Case Me.CollectedCodes.Count
            Case 3, 4, 5, 6
                If Me.PotAmount <> 0 Then
                    ' Ratio of the two amounts in percent, 20 / 80 gives 25: UpdateDisplay compares in
                    ' percent. It is only called when CollectedCodes holds 3 to 6 entries.
                    Me.UpdateDisplay(Me.CallAmount / Me.PotAmount * 100)
                Else
                    ' This constant replaces the ratio when PotAmount is 0, so the ratio is never
                    ' computed with a zero divisor.
                    Me.UpdateDisplay(9999)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Searches for the first column i (up to Length - 4) where i and i + 1 both contain the
    ''' marker. It returns columns i + 2 through the end, each cut to 13 rows (third theme) or 12
    ''' rows, starting where the marker begins in column i. Example: with 52 columns and a match at
    ''' i = 3, it returns 47 strings from columns 5 to 51. It returns Nothing when no column
    ''' matches, and Substring throws when the window passes the column's end.
    ''' </summary>
    Private Shared Function FindFieldRows(ByVal e As String()) As String()
        If LookupTables.TableTheme.Contains(StringTable.ly(-2064312816)) Then
            For i = 0 To e.Length - 4
                If e(i).Contains(StringTable.ly(-2064303094)) AndAlso e(i + 1).Contains(StringTable.ly(-2064303094)) Then
                    Dim startpos = e(i).IndexOf(StringTable.ly(-2064303094), StringComparison.Ordinal)
                    Dim arrl(e.Length - i - 3) As String
                    For i2 = 0 To arrl.Length - 1
                        arrl(i2) = e(i2 + i + 2).Substring(startpos, 13)
                    Next
                    Return arrl
                End If
            Next
        Else
            For ii = 0 To e.Length - 4
                If e(ii).Contains(StringTable.ly(-2064302082)) AndAlso e(ii + 1).Contains(StringTable.ly(-2064302082)) Then
                    Dim intStart = e(ii).IndexOf(StringTable.ly(-2064302082), StringComparison.Ordinal)
                    Dim strRows(e.Length - ii - 3) As String
                    For i4 = 0 To strRows.Length - 1
                        strRows(i4) = e(i4 + ii + 2).Substring(intStart, 12)
                    Next
                    Return strRows
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Walks the columns left to right and skips blank ones. At an ink column p, it looks ahead to
    ''' the first blank column at or after p + 2; column p + 1 is never tested. The span (intindex -
    ''' p) and whole-column comparisons at offsets 0, 1, 2 or 5 pick one string per glyph, and the
    ''' first match wins, so the order of branches matters. Example: with columns 1–3 ink and 4
    ''' blank, p = 1 gives a span of 3.
    ''' </summary>
    Private Shared Function DecodeSegmentsA(ByVal e As String()) As String
        Dim strPrice As String = Nothing
        Dim positionreading = -1
        Dim intindex = 0
        Do While intindex + 2 <= e.Length
            'We have a price filed
            positionreading += 1
            If positionreading >= e.Length - 1 Then Exit Do
            If e(positionreading).Trim = String.Empty Then
                'Nothing
            Else
                intindex = positionreading + 1
                Do
                    intindex += 1
                Loop While e(intindex).Trim <> String.Empty
                ' A span of 2 is a narrow glyph and gives one of the two decimal-mark strings. A
                ' narrow glyph matching neither falls through to the checks below.
                If intindex - positionreading = 2 Then
                    If e(positionreading).Contains(StringTable.ly(-2064302099)) Then
                        strPrice += StringTable.ly(-2064311718)
                        ' Setting positionreading to the blank column that closed the glyph makes
                        ' the next increment start one column after it.
                        positionreading = intindex
                        Continue Do
                    ElseIf e(positionreading).Contains(StringTable.ly(-2064302114)) Then
                        strPrice += StringTable.ly(-2064312555)
                        positionreading = intindex
                        Continue Do
                    End If
                End If
                If e(positionreading) = StringTable.ly(-2064302136) AndAlso e(positionreading + 5) = StringTable.ly(-2064302136) Then
                    strPrice += StringTable.ly(-2064313169)
                    positionreading = intindex
                ElseIf intindex - positionreading = 4 Then
                    strPrice += StringTable.ly(-2064312015)
                    positionreading = intindex
                ElseIf e(positionreading + 1) = StringTable.ly(-2064302145) AndAlso e(positionreading + 5) = StringTable.ly(-2064302174) Then
                    strPrice += StringTable.ly(-2064313245)
                    positionreading = intindex
                ElseIf e(positionreading + 1) = StringTable.ly(-2064302191) AndAlso e(positionreading + 5) = StringTable.ly(-2064302204) Then
                    strPrice += StringTable.ly(-2064312661)
                    positionreading = intindex
                ElseIf e(positionreading + 1) = StringTable.ly(-2064302229) AndAlso e(positionreading + 5) = StringTable.ly(-2064302242) Then
                    strPrice += StringTable.ly(-2064312669)
                    positionreading = intindex
                ElseIf e(positionreading) = StringTable.ly(-2064302259) AndAlso e(positionreading + 2) = StringTable.ly(-2064302288) Then
                    strPrice += StringTable.ly(-2064312677)
                    positionreading = intindex
                ElseIf e(positionreading) = StringTable.ly(-2064302297) AndAlso e(positionreading + 5) = StringTable.ly(-2064302326) Then
                    strPrice += StringTable.ly(-2064312685)
                    positionreading = intindex
                ElseIf e(positionreading + 1) = StringTable.ly(-2064302343) AndAlso e(positionreading + 5) = StringTable.ly(-2064302356) Then
                    strPrice += StringTable.ly(-2064317968)
                    positionreading = intindex
                ElseIf e(positionreading) = StringTable.ly(-2064302204) AndAlso e(positionreading + 5) = StringTable.ly(-2064302204) Then
                    strPrice += StringTable.ly(-2064318137)
                    positionreading = intindex
                ElseIf e(positionreading) = StringTable.ly(-2064302381) AndAlso e(positionreading + 5) = StringTable.ly(-2064302394) Then
                    strPrice += StringTable.ly(-2064318195)
                    positionreading = intindex
                Else
                    ' Unmatched glyphs add the marker that ProcessLines strips from the ends or
                    ' treats as unreadable.
                    strPrice += StringTable.ly(-2064315733)
                    positionreading = intindex
                End If
            End If
        Loop
        Return strPrice
    End Function
    ''' <summary>
    ''' Same column walk and narrow-glyph rule as DecodeSegmentsA, with the third theme's pattern
    ''' set. Every glyph here is decided by column comparisons at offsets up to 6, and none by span
    ''' alone.
    ''' </summary>
    Private Shared Function DecodeSegmentsB(ByVal e As String()) As String
        Dim strPrice As String = Nothing
        Dim positionreading = -1
        Dim intindex = 0
        Do While intindex + 2 <= e.Length
            'We have a price filed
            positionreading += 1
            If positionreading >= e.Length - 1 Then Exit Do
            If e(positionreading).Trim = String.Empty Then
                'Nothing
            Else
                intindex = positionreading + 1
                Do
                    intindex += 1
                Loop While e(intindex).Trim <> String.Empty
                If intindex - positionreading = 2 Then
                    If e(positionreading).Contains(StringTable.ly(-2064302099)) Then
                        strPrice += StringTable.ly(-2064311718)
                        positionreading = intindex
                        Continue Do
                    ElseIf e(positionreading).Contains(StringTable.ly(-2064302114)) Then
                        strPrice += StringTable.ly(-2064312555)
                        positionreading = intindex
                        Continue Do
                    End If
                End If
                If e(positionreading + 1) = StringTable.ly(-2064302411) AndAlso e(positionreading + 5) = StringTable.ly(-2064302439) Then
                    strPrice += StringTable.ly(-2064313169)
                    positionreading = intindex
                ElseIf e(positionreading + 1) = StringTable.ly(-2064302451) AndAlso e(positionreading + 5) = StringTable.ly(-2064302479) Then
                    strPrice += StringTable.ly(-2064312015)
                    positionreading = intindex
                ElseIf e(positionreading + 1) = StringTable.ly(-2064302491) AndAlso e(positionreading + 5) = StringTable.ly(-2064302519) Then
                    strPrice += StringTable.ly(-2064313245)
                    positionreading = intindex
                ElseIf e(positionreading + 2) = StringTable.ly(-2064302531) AndAlso e(positionreading + 4) = StringTable.ly(-2064302559) Then
                    strPrice += StringTable.ly(-2064312661)
                    positionreading = intindex
                ElseIf e(positionreading + 1) = StringTable.ly(-2064302571) AndAlso e(positionreading + 4) = StringTable.ly(-2064303623) Then
                    strPrice += StringTable.ly(-2064312669)
                    positionreading = intindex
                ElseIf e(positionreading) = StringTable.ly(-2064303635) AndAlso e(positionreading + 2) = StringTable.ly(-2064303663) Then
                    strPrice += StringTable.ly(-2064312677)
                    positionreading = intindex
                ElseIf e(positionreading) = StringTable.ly(-2064303675) AndAlso e(positionreading + 6) = StringTable.ly(-2064303703) Then
                    strPrice += StringTable.ly(-2064312685)
                    positionreading = intindex
                ElseIf e(positionreading + 1) = StringTable.ly(-2064302491) AndAlso e(positionreading + 5) = StringTable.ly(-2064303715) Then
                    strPrice += StringTable.ly(-2064317968)
                    positionreading = intindex
                ElseIf e(positionreading + 2) = StringTable.ly(-2064303743) AndAlso e(positionreading + 6) = StringTable.ly(-2064303755) Then
                    strPrice += StringTable.ly(-2064318137)
                    positionreading = intindex
                ElseIf e(positionreading + 2) = StringTable.ly(-2064303783) AndAlso e(positionreading + 5) = StringTable.ly(-2064303795) Then
                    strPrice += StringTable.ly(-2064318195)
                    positionreading = intindex
                Else
                    strPrice += StringTable.ly(-2064315733)
                    positionreading = intindex
                End If
            End If
        Loop
        Return strPrice
    End Function
    ''' <summary>
    ''' Works like FindFieldRows, but columns i and i + 1 must contain two different markers, and
    ''' the windows are 12 or 10 rows long. In the second branch the start row comes from a third
    ''' string. If column ii lacks it, IndexOf returns -1, Substring throws, and WriteAsciiFrame's
    ''' Catch logs the exception.
    ''' </summary>
    Private Shared Function FindFieldRowsAlt(ByVal e As String()) As String()
        If LookupTables.TableTheme.Contains(StringTable.ly(-2064312816)) Then
            For i = 0 To e.Length - 4
                If e(i).Contains(StringTable.ly(-2064302082)) AndAlso e(i + 1).Contains(StringTable.ly(-2064303823)) Then
                    Dim startpos = e(i).IndexOf(StringTable.ly(-2064302082), StringComparison.Ordinal)
                    Dim arrl(e.Length - i - 3) As String
                    For i2 = 0 To arrl.Length - 1
                        arrl(i2) = e(i2 + i + 2).Substring(startpos, 12)
                    Next
                    Return arrl
                End If
            Next
        Else
            For ii = 0 To e.Length - 4
                If e(ii).Contains(StringTable.ly(-2064303836)) AndAlso e(ii + 1).Contains(StringTable.ly(-2064303862)) Then
                    Dim intStart = e(ii).IndexOf(StringTable.ly(-2064303880), StringComparison.Ordinal)
                    Dim strRows(e.Length - ii - 3) As String
                    For i4 = 0 To strRows.Length - 1
                        strRows(i4) = e(i4 + ii + 2).Substring(intStart, 10)
                    Next
                    Return strRows
                End If
            Next
        End If
        Return Nothing
    End Function


End Class
End Namespace
