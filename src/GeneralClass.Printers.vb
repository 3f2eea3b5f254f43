Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

''' <summary>
''' Printer queries for fPrintSettings and DocumentClass. Paper sizes, resolutions and sources come
''' from System.Drawing.Printing; the details in PRINTER_INFO_2 come from CUPS (libcups).
''' </summary>
Partial Public Class GeneralClass

    ''' <summary>
    ''' Printer details shown in fPrintSettings. DefaultPriority is 0 for the default printer and
    ''' 1 for any other; pPrintProcessor stays empty, CUPS has no such thing.
    ''' </summary>
    Public Structure PRINTER_INFO_2
        Public pServerName As String
        Public pPortName As String
        Public pLocation As String
        Public pPrintProcessor As String
        Public DefaultPriority As Integer
        Public Status As Integer
    End Structure

    ''' <summary>
    ''' The cups_dest_t of libcups: name, instance, is_default, num_options, options.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure CUPS_DEST
        Public Name As IntPtr
        Public Instance As IntPtr
        Public IsDefault As Integer
        Public NumOptions As Integer
        Public Options As IntPtr
    End Structure

    Private Declare Function cupsGetDests Lib "libcups.so.2" (ByRef TempDests As IntPtr) As Integer
    Private Declare Sub cupsFreeDests Lib "libcups.so.2" (ByVal TempCount As Integer, ByVal TempDests As IntPtr)
    Private Declare Function cupsGetOption Lib "libcups.so.2" (ByVal TempName As String, ByVal TempCount As Integer, ByVal TempOptions As IntPtr) As IntPtr
    Private Declare Function cupsServer Lib "libcups.so.2" () As IntPtr

    Public Function GetPrinterNames() As List(Of String)
        Dim TempList As New List(Of String)
        Dim TempName As String

        For Each TempName In PrinterSettings.InstalledPrinters
            TempList.Add(TempName)
        Next
        Return TempList
    End Function

    ''' <summary>
    ''' TempFormat holds [name], [x] and [y]; [x] and [y] are inches, built as fPrintSettings builds
    ''' them for the document's paper. The list is in the order of the printer's PaperSizes.
    ''' </summary>
    Public Function GetPrinterPageFormats(ByVal TempPrinterName As String, ByVal TempFormat As String) As List(Of String)
        Dim TempList As New List(Of String)
        Dim TempSettings As New PrinterSettings
        Dim TempPaperSize As PaperSize

        TempSettings.PrinterName = TempPrinterName
        For Each TempPaperSize In TempSettings.PaperSizes
            TempList.Add(TempFormat.Replace("[name]", TempPaperSize.PaperName).Replace("[x]", Format(TempPaperSize.Width / 100, "")).Replace("[y]", Format(TempPaperSize.Height / 100, "")))
        Next
        Return TempList
    End Function

    ''' <summary>
    ''' Gives the printer's own entry for the default paper: Mono's default A4 is 827 x 1169 while
    ''' the printer lists A4 as 826 x 1169, and only a listed text can be selected.
    ''' </summary>
    Public Function GetDefaultPrinterPageFormat(ByVal TempPrinterName As String, ByVal TempFormat As String) As String
        Dim TempSettings As New PrinterSettings
        Dim TempPaperSize As PaperSize

        TempSettings.PrinterName = TempPrinterName
        TempPaperSize = TempSettings.DefaultPageSettings.PaperSize
        Return GetPrinterPageFormats(TempPrinterName, TempFormat)(GetPaperSizeIndex(TempSettings, Nothing, TempPaperSize.Width & "," & TempPaperSize.Height))
    End Function

    Public Function GetPrinterResolutions(ByVal TempPrinterName As String, ByVal TempFormat As String) As List(Of String)
        Dim TempList As New List(Of String)
        Dim TempSettings As New PrinterSettings
        Dim TempResolution As PrinterResolution

        TempSettings.PrinterName = TempPrinterName
        For Each TempResolution In TempSettings.PrinterResolutions
            TempList.Add(TempFormat.Replace("[x]", TempResolution.X.ToString).Replace("[y]", TempResolution.Y.ToString))
        Next
        Return TempList
    End Function

    Public Function GetDefaultPrinterResolution(ByVal TempPrinterName As String, ByVal TempFormat As String) As String
        Dim TempSettings As New PrinterSettings
        Dim TempResolution As PrinterResolution

        TempSettings.PrinterName = TempPrinterName
        TempResolution = TempSettings.DefaultPageSettings.PrinterResolution
        Return TempFormat.Replace("[x]", TempResolution.X.ToString).Replace("[y]", TempResolution.Y.ToString)
    End Function

    Public Function GetPrinterSources(ByVal TempPrinterName As String) As List(Of String)
        Dim TempList As New List(Of String)
        Dim TempSettings As New PrinterSettings
        Dim TempSource As PaperSource

        TempSettings.PrinterName = TempPrinterName
        For Each TempSource In TempSettings.PaperSources
            TempList.Add(TempSource.SourceName)
        Next
        Return TempList
    End Function

    Public Function GetDefaultPrinterSource(ByVal TempPrinterName As String) As String
        Dim TempSettings As New PrinterSettings

        TempSettings.PrinterName = TempPrinterName
        Return TempSettings.DefaultPageSettings.PaperSource.SourceName
    End Function

    Public Function IsPrinterColor(ByVal TempPrinterName As String) As Boolean
        Dim TempSettings As New PrinterSettings

        TempSettings.PrinterName = TempPrinterName
        Return TempSettings.SupportsColor
    End Function

    ''' <summary>
    ''' TempSize is "width,height" in hundredths of an inch. Returns the position of the first of
    ''' the printer's papers with that size, matched by size because Kind is often Custom, and
    ''' within 1 because sizes are rounded differently (A4 is 826 or 827 wide); 0 when none
    ''' matches, so LoadFromList still finds a paper at the saved position.
    ''' </summary>
    Public Function GetPaperSizeIndex(ByVal TempPrinterSettings As PrinterSettings, ByVal TempPageSettings As PageSettings, ByVal TempSize As String) As Integer
        Dim TempStr() As String = TempSize.Split(","c)
        Dim TempInteger As Integer

        For TempInteger = 0 To TempPrinterSettings.PaperSizes.Count - 1
            If Math.Abs(TempPrinterSettings.PaperSizes(TempInteger).Width - Val(TempStr(0))) <= 1 And Math.Abs(TempPrinterSettings.PaperSizes(TempInteger).Height - Val(TempStr(1))) <= 1 Then Return TempInteger
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Reads the printer's CUPS destination: pPortName is its device-uri, Status its printer-state
    ''' (3 idle, 4 printing, 5 stopped), pServerName the CUPS server. A printer CUPS does not know
    ''' gives empty fields and DefaultPriority 1.
    ''' </summary>
    Public Function GetPrinterInfo(ByVal TempPrinterName As String) As PRINTER_INFO_2
        Dim TempInfo As New PRINTER_INFO_2
        Dim TempDests As IntPtr
        Dim TempCount As Integer
        Dim TempInteger As Integer
        Dim TempDest As CUPS_DEST

        TempInfo.DefaultPriority = 1
        TempInfo.pServerName = Marshal.PtrToStringAnsi(cupsServer())
        TempCount = cupsGetDests(TempDests)
        For TempInteger = 0 To TempCount - 1
            TempDest = Marshal.PtrToStructure(TempDests + TempInteger * Marshal.SizeOf(GetType(CUPS_DEST)), GetType(CUPS_DEST))
            If Marshal.PtrToStringAnsi(TempDest.Name) = TempPrinterName And TempDest.Instance = IntPtr.Zero Then
                TempInfo.pPortName = Marshal.PtrToStringAnsi(cupsGetOption("device-uri", TempDest.NumOptions, TempDest.Options))
                TempInfo.pLocation = Marshal.PtrToStringAnsi(cupsGetOption("printer-location", TempDest.NumOptions, TempDest.Options))
                TempInfo.Status = Val(Marshal.PtrToStringAnsi(cupsGetOption("printer-state", TempDest.NumOptions, TempDest.Options)))
                If TempDest.IsDefault <> 0 Then TempInfo.DefaultPriority = 0
            End If
        Next
        cupsFreeDests(TempCount, TempDests)
        Return TempInfo
    End Function

    ''' <summary>
    ''' The whole paper, turned for landscape. Mono's PageSettings.Bounds leave out the margins
    ''' and its PageBounds stay upright in landscape.
    ''' </summary>
    Public Function PaperBounds(ByVal TempSettings As PageSettings) As Rectangle
        If TempSettings.Landscape Then Return New Rectangle(0, 0, TempSettings.PaperSize.Height, TempSettings.PaperSize.Width)
        Return New Rectangle(0, 0, TempSettings.PaperSize.Width, TempSettings.PaperSize.Height)
    End Function

    ''' <summary>
    ''' Opens a file or web address with the desktop's program for it. Mono's shell execute opens
    ''' neither, so off Windows the desktop's own opener xdg-open gets it, with "/" in a path.
    ''' </summary>
    Public Sub OpenWithDesktop(ByVal TempTarget As String)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start(New ProcessStartInfo(TempTarget))
        Else
            Process.Start("xdg-open", """" & TempTarget.Replace("\", "/") & """")
        End If
    End Sub
End Class
