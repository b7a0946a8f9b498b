Imports System.Drawing.Text
Imports System.Runtime.InteropServices

Module CustomFont

    ' PrivateFontCollections must be defined outside the function so that 
    ' their scope persists.  Otherwise the font is unloaded upon exit.

    Private _pfcDSEG7 As PrivateFontCollection = Nothing
    Private _pfcVCR As PrivateFontCollection = Nothing
    Private _pfcArcade As PrivateFontCollection = Nothing
    Private _pfcSubway As PrivateFontCollection = Nothing

    ''' <summary>
    ''' Every call returns a new Font that the caller owns and should dispose. An unrecognised name
    ''' returns Nothing.
    ''' </summary>
    Public ReadOnly Property GetInstance(Size As Single, style As FontStyle, fontname As String) As Font
        Get
            Select Case fontname
                Case "DSEG7"
                    ' This Nothing check makes each font load once, on first request. Later calls
                    ' reuse the cached collection.
                    If _pfcDSEG7 Is Nothing Then
                        LoadFont(fontname)
                    End If
                    Return New Font(_pfcDSEG7.Families(0), Size, style)
                Case "VCR"
                    If _pfcVCR Is Nothing Then
                        LoadFont(fontname)
                    End If
                    Return New Font(_pfcVCR.Families(0), Size, style)
                Case "Arcade"
                    If _pfcArcade Is Nothing Then
                        LoadFont(fontname)
                    End If
                    Return New Font(_pfcArcade.Families(0), Size, style)
                Case "Subway"
                    If _pfcSubway Is Nothing Then
                        LoadFont(fontname)
                    End If
                    Return New Font(_pfcSubway.Families(0), Size, style)
                Case Else
                    Return Nothing
            End Select

        End Get
    End Property

    ''' <summary>
    ''' fontname is untyped, so it arrives as an Object and is matched against the same names as
    ''' GetInstance. Any exception is caught and dropped, so a failed load only shows up when
    ''' GetInstance reads Families(0).
    ''' </summary>
    Private Sub LoadFont(fontname)
        Try

            Select Case fontname
                Case "DSEG7"
                    ' The collection is assigned before the copy, so after a failure it is no
                    ' longer Nothing, GetInstance never retries the load, and Families(0) on an
                    ' empty collection throws.
                    _pfcDSEG7 = New PrivateFontCollection
                    ' AddMemoryFont takes an unmanaged pointer, so the resource bytes are first
                    ' copied into CoTaskMem memory of the same length.
                    Dim fontMemoryPointer As IntPtr = Marshal.AllocCoTaskMem(My.Resources.DSEG7Classic_BoldItalic.Length)
                    ' Copy the font to unmanaged memory.
                    Marshal.Copy(My.Resources.DSEG7Classic_BoldItalic, 0, fontMemoryPointer, My.Resources.DSEG7Classic_BoldItalic.Length)
                    ' Pass the font to the font collection.
                    _pfcDSEG7.AddMemoryFont(fontMemoryPointer, My.Resources.DSEG7Classic_BoldItalic.Length)
                    Marshal.FreeCoTaskMem(fontMemoryPointer)

                Case "VCR"
                    _pfcVCR = New PrivateFontCollection

                    ' Allocate memory for the font
                    Dim fontMemPointer As IntPtr = Marshal.AllocCoTaskMem(My.Resources.VCR_OSD_MONO.Length)

                    ' Copy the font to unmanaged memory
                    Marshal.Copy(My.Resources.VCR_OSD_MONO, 0, fontMemPointer, My.Resources.VCR_OSD_MONO.Length)

                    ' Pass the font to the font collection
                    _pfcVCR.AddMemoryFont(fontMemPointer, My.Resources.VCR_OSD_MONO.Length)

                    ' Clean up
                    Marshal.FreeCoTaskMem(fontMemPointer)

                Case "Arcade"
                    _pfcArcade = New PrivateFontCollection

                    ' Allocate memory for the font
                    Dim fontMemPointer As IntPtr = Marshal.AllocCoTaskMem(My.Resources.Arcade.Length)

                    ' Copy the font to unmanaged memory
                    Marshal.Copy(My.Resources.Arcade, 0, fontMemPointer, My.Resources.Arcade.Length)

                    ' Pass the font to the font collection
                    _pfcArcade.AddMemoryFont(fontMemPointer, My.Resources.Arcade.Length)

                    ' Clean up
                    Marshal.FreeCoTaskMem(fontMemPointer)

                Case "Subway"
                    _pfcSubway = New PrivateFontCollection

                    ' Allocate memory for the font
                    Dim fontMemPointer As IntPtr = Marshal.AllocCoTaskMem(My.Resources.SUBWT___.Length)

                    ' Copy the font to unmanaged memory
                    Marshal.Copy(My.Resources.SUBWT___, 0, fontMemPointer, My.Resources.SUBWT___.Length)

                    ' Pass the font to the font collection
                    _pfcSubway.AddMemoryFont(fontMemPointer, My.Resources.SUBWT___.Length)

                    ' Clean up
                    Marshal.FreeCoTaskMem(fontMemPointer)
            End Select

        Catch ex As Exception

        End Try
    End Sub

End Module
