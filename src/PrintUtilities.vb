' Extends RichTextBox so its formatted content can be printed page by page. PrintPage converts the
' page and margin bounds of a PrintPageEventArgs to twips. It passes them, with the printer's
' device context, to the control through the Win32 EM_FORMATRANGE message and returns the index at
' which the next page starts.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Module PrintUtilities
    Public Class PrintableRichTextBox
        Inherits RichTextBox

        ''' <summary>
        ''' Print bounds arrive in hundredths of an inch, while EM_FORMATRANGE expects twips at 1440
        ''' per inch, so 100 units (one inch) become 1440.
        ''' </summary>
        Private Const HundredthInchToTwips As Double = 14.4

        Private Const WM_USER As Integer = 1024
        ''' <summary>
        ''' EM_FORMATRANGE is WM_USER + 57, that is 1024 + 57.
        ''' </summary>
        Private Const EM_FORMATRANGE As Integer = 1081

        Private Structure CharRange
            Dim CharFrom As Integer
            Dim CharTo As Integer
        End Structure

        Private Structure PageRect
            Dim Left As Integer
            Dim Top As Integer
            Dim Right As Integer
            Dim Bottom As Integer
        End Structure

        ''' <summary>
        ''' The fields follow the Win32 FORMATRANGE layout in order, because the structure is copied
        ''' as-is into unmanaged memory.
        ''' </summary>
        Private Structure FormatRange
            Dim Hdc As IntPtr
            Dim HdcTarget As IntPtr
            Dim MarginBounds As PageRect
            Dim PageBounds As PageRect
            Dim Chars As CharRange
        End Structure

        <DllImport("USER32", SetLastError:=True)> _
        Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr
        End Function

        Public Function PrintPage(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer

            Dim range As New CharRange
            range.CharFrom = charFrom
            range.CharTo = charTo

            Dim fmtRange As New FormatRange

            ' Calculate the area to render and print
            fmtRange.MarginBounds.Top = CInt(e.MarginBounds.Top * HundredthInchToTwips)
            fmtRange.MarginBounds.Bottom = CInt(e.MarginBounds.Bottom * HundredthInchToTwips)
            fmtRange.MarginBounds.Left = CInt(e.MarginBounds.Left * HundredthInchToTwips)
            fmtRange.MarginBounds.Right = CInt(e.MarginBounds.Right * HundredthInchToTwips)

            ' Calculate the size of the page
            fmtRange.PageBounds.Top = CInt(e.PageBounds.Top * HundredthInchToTwips)
            fmtRange.PageBounds.Bottom = CInt(e.PageBounds.Bottom * HundredthInchToTwips)
            fmtRange.PageBounds.Left = CInt(e.PageBounds.Left * HundredthInchToTwips)
            fmtRange.PageBounds.Right = CInt(e.PageBounds.Right * HundredthInchToTwips)

            ' The printer's handle serves as both render and measure target, and it stays locked
            ' until ReleaseHdc below.
            fmtRange.Hdc = e.Graphics.GetHdc
            fmtRange.HdcTarget = fmtRange.Hdc

            fmtRange.Chars = range

            ' Init return values
            Dim res As IntPtr = IntPtr.Zero
            Dim wp As IntPtr = IntPtr.Zero
            ' A wParam of 1 makes the control draw the range instead of only measuring it.
            wp = New IntPtr(1)
            Dim lp As IntPtr = IntPtr.Zero

            ' SendMessage is synchronous, so the unmanaged copy passed as lParam can be freed as
            ' soon as it returns.
            lp = Marshal.AllocCoTaskMem(Marshal.SizeOf(fmtRange))
            Marshal.StructureToPtr(fmtRange, lp, False)

            res = SendMessage(Handle, EM_FORMATRANGE, wp, lp)

            Marshal.FreeCoTaskMem(lp)

            e.Graphics.ReleaseHdc(fmtRange.Hdc)

            ' A page that takes no character would be asked for again and again (the caller loops
            ' while the returned index is below the text length), so the job ends here instead.
            If res.ToInt32() <= charFrom Then Return charTo

            Return res.ToInt32()

        End Function

    End Class
End Module
