' Gives fast per-pixel access to a private 32-bit-per-pixel copy of an image. Each constructor
' builds or converts the bitmap, then Lock copies its locked bits into a managed byte array.
' GetPixel, SetPixel and GetDarkness work on that array and re-lock when needed. Reading Image
' writes the array back and unlocks the bitmap before returning it.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Public Class QuikImage

    ''' <summary>
    ''' Lock state kept from Lock until UnLock, which hands it back to UnlockBits.
    ''' </summary>
    Private mBitmapData As BitmapData
    ''' <summary>
    ''' Managed copy of the locked bits, stride times height bytes, with four bytes per pixel in B,
    ''' G, R, A order.
    ''' </summary>
    Private mPixels() As Byte
    Private mStride As Integer
    Private scan0 As IntPtr
    ''' <summary>
    ''' True while the bitmap is locked and mPixels holds its current data.
    ''' </summary>
    Private mLocked As Boolean = False
    Private mImage As Bitmap
    Private mWidth As Integer
    Private mHeight As Integer

    Public Sub New(ByVal pobjImage As Image)
        Dim lobjGraphics As Graphics
        Dim lobjImage As Bitmap
        mImage = CType(pobjImage, Bitmap)
        mWidth = mImage.Width
        mHeight = mImage.Height


        'Make sure the image is in 32bpp
        Select Case mImage.PixelFormat
            Case PixelFormat.Format32bppArgb, PixelFormat.Format32bppPArgb, PixelFormat.Format32bppRgb
                'Work on a copy, so the image given is never changed
                mImage = CType(mImage.Clone, Bitmap)
            Case Else
                ' Any other format is redrawn onto a new 32bpp ARGB bitmap, so each pixel takes
                ' four bytes.
                lobjImage = New Bitmap(mImage.Width, mImage.Height, PixelFormat.Format32bppArgb)
                lobjGraphics = Graphics.FromImage(lobjImage)
                lobjGraphics.DrawImage(mImage, New Rectangle(0, 0, lobjImage.Width, lobjImage.Height))
                lobjGraphics.Dispose()
                'Replace mImage with new 32bpp image
                mImage = CType(lobjImage.Clone, Bitmap)
                lobjImage.Dispose()

        End Select

        'The image is now 32bpp format
        'Finally, Lock the bits of the image so that we can change it
        Lock()

    End Sub

    Public Sub New(ByVal path As String)
        ' The file is read into memory, so it is not held open.
        Me.New(New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(path))))
    End Sub

    Public Sub New(ByVal width As Integer, ByVal height As Integer)
        mImage = New Bitmap(width, height, PixelFormat.Format32bppArgb)
        mWidth = mImage.Width
        mHeight = mImage.Height
        Lock()
    End Sub

    Public Sub Dispose()
        mImage.Dispose()
    End Sub


    Public ReadOnly Property Image() As Bitmap
        Get
            ' Unlocking copies mPixels back into the bitmap, so SetPixel edits show in the
            ' returned image.
            If mLocked Then UnLock()
            Return mImage
        End Get

    End Property

    Public ReadOnly Property Width() As Integer
        Get
            Return mWidth
        End Get

    End Property

    Public ReadOnly Property Height() As Integer
        Get
            Return mHeight
        End Get

    End Property

    Public Function GetDarkness(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim lobjColor As Color
        lobjColor = GetPixel(x, y)
        ' GetBrightness runs from 0 to 1, so a brightness of 0.25 gives 100 - 25 = 75. Black gives
        ' 100 and white gives 0.
        Return CInt(100 - (lobjColor.GetBrightness * 100))
    End Function

    Public Function GetPixel(ByVal x As Integer, ByVal y As Integer) As Color
        ' After Image has unlocked the bitmap, this locks it again and rereads its bits.
        If Not mLocked Then
            Lock()
        End If
        ' Rows are mStride bytes apart, so with a stride of 400, pixel (3, 2) starts at 2*400 +
        ' 3*4 = 812.
        Dim offset As Integer = (y * mStride) + (x * 4)
        Dim a, r, g, b As Byte
        b = mPixels(offset)
        g = mPixels(offset + 1)
        r = mPixels(offset + 2)
        a = mPixels(offset + 3)
        Return Color.FromArgb(a, r, g, b)
    End Function

    Public Sub SetPixel(ByVal x As Integer, ByVal y As Integer, ByVal c As Color)
        If Not mLocked Then
            Lock()
        End If
        Dim offset As Integer = (y * mStride) + (x * 4)

        mPixels(offset) = c.B
        mPixels(offset + 1) = c.G
        mPixels(offset + 2) = c.R
        mPixels(offset + 3) = c.A

    End Sub

    Private Sub Lock()
        mBitmapData = mImage.LockBits(New Rectangle(0, 0, mImage.Width, mImage.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        scan0 = mBitmapData.Scan0
        mStride = mBitmapData.Stride
        ReDim mPixels(0 To (mStride * mImage.Height) - 1)
        Marshal.Copy(scan0, mPixels, 0, mPixels.Length)
        mLocked = True
    End Sub

    Private Sub UnLock()
        ' The array is copied back before UnlockBits, while scan0 still points at the locked
        ' buffer.
        Marshal.Copy(mPixels, 0, scan0, mPixels.Length)
        mImage.UnlockBits(mBitmapData)
        mLocked = False
    End Sub

End Class
