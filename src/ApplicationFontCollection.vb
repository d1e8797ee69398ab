' Loads fonts from streams or byte arrays so that both GDI+ and plain GDI can draw them. Each font
' goes into a PrivateFontCollection and is also registered with GDI through AddFontMemResourceEx.
' The returned handles are kept until disposal. Families hands out the private families, except on
' Unix, where it returns families rebuilt by name after each add. Dispose releases the private
' collection and removes each stored GDI handle.
Imports System.Drawing.Text
Imports System.IO
Imports System.Runtime.InteropServices

Public Class ApplicationFontCollection
    Implements IDisposable

    Private m_PrivateFonts As PrivateFontCollection
    ''' <summary>
    ''' Holds the non-zero handles from AddFontMemResourceEx; Dispose removes each of them.
    ''' </summary>
    Private m_GdiFonts As List(Of IntPtr)
    ''' <summary>
    ''' Starts empty, so on Unix Families returns an empty array until the first font is added.
    ''' </summary>
    Private m_InstalledFamilies As FontFamily()

#Region "Konstruktor"
    Public Sub New()
        m_PrivateFonts = New PrivateFontCollection
        m_GdiFonts = New List(Of IntPtr)
        m_InstalledFamilies = New FontFamily() {}
    End Sub
#End Region

    Public ReadOnly Property Families() As FontFamily()
        Get
            ' libgdiplus cannot measure a family of a PrivateFontCollection, so off Windows the
            ' installed families of the same names, made when a font is added, are handed out.
            If Environment.OSVersion.Platform = PlatformID.Unix Then Return m_InstalledFamilies
            Return m_PrivateFonts.Families
        End Get
    End Property

    Public Sub AddMemoryFont(ByVal font As Stream)
        ' Sized from the stream's full length: a 40,000-byte stream gives indices 0 to 39,999.
        Dim buffer(CInt(font.Length) - 1) As Byte
        font.Read(buffer, 0, CInt(font.Length))
        AddMemoryFont(buffer)
    End Sub

    Public Sub AddMemoryFont(ByVal font As Byte())
        Dim fontCount As UInteger = 0
        ' GDI+ takes the font from an unmanaged address, so the bytes are first copied into a
        ' CoTaskMem block of the same size.
        Dim fontPtr As IntPtr = Marshal.AllocCoTaskMem(font.Length)
        Marshal.Copy(font, 0, fontPtr, font.Length)
        m_PrivateFonts.AddMemoryFont(fontPtr, font.Length)
        ' Rebuilt from all private families after every add, so the array mirrors every font
        ' loaded so far, matched by name.
        If Environment.OSVersion.Platform = PlatformID.Unix Then m_InstalledFamilies = Array.ConvertAll(m_PrivateFonts.Families, Function(f) New FontFamily(f.Name))
        Marshal.FreeCoTaskMem(fontPtr)
        ' GDI receives the managed byte array directly; fontCount gets the number of fonts it
        ' installed and is not used afterwards.
        Dim fontHandle As IntPtr = NativeMethods.AddFontMemResourceEx(font, font.Length, IntPtr.Zero, fontCount)
        ' A zero handle means GDI registration failed, so only real handles reach Dispose.
        If fontHandle <> IntPtr.Zero Then
            m_GdiFonts.Add(fontHandle)
        End If
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean = False

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            ' The managed collection is disposed only on an explicit Dispose call, while the
            ' unmanaged GDI handles are removed in either case.
            If disposing Then m_PrivateFonts.Dispose()
            For Each fontHandle As IntPtr In m_GdiFonts
                NativeMethods.RemoveFontMemResource(fontHandle)
            Next
            m_GdiFonts.Clear()
        End If
        ' Set after the first pass, so any further call does nothing.
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private Class NativeMethods
        <DllImport("gdi32.dll", EntryPoint:="AddFontMemResourceEx", ExactSpelling:=True)>
        Public Shared Function AddFontMemResourceEx(ByVal pbFont As Byte(), ByVal cbFont As Integer, ByVal pdv As IntPtr, ByRef pcFonts As UInteger) As IntPtr
        End Function

        <DllImport("gdi32.dll", EntryPoint:="RemoveFontMemResource", ExactSpelling:=True)>
        Public Shared Function RemoveFontMemResource(ByVal hf As IntPtr) As Boolean
        End Function
    End Class
End Class
