' Lets the user replace the button bitmaps in ExplorerFrame.dll and restore them later. On load it
' stages a folder under system32 holding a copy of the DLL, an exe picked by system bitness and a
' batch file. It then reads ten bitmaps from the live DLL by ID to fill the previews. Each list
' item's ToolTipText holds its bitmap ID, and its ImageIndex holds its preview slot. Changing or
' restoring writes n<ID>.bmp and bru.bru for that ID, then runs the batch file hidden and waits
' for it.
Imports System.Runtime.InteropServices
Public Class Main
    Public Declare Auto Function LoadLibrary Lib "kernel32" (ByVal FileName As String) As IntPtr
    Public Declare Auto Function FreeLibrary Lib "kernel32" (ByVal Instance As IntPtr) As IntPtr
    Public Declare Auto Function LoadBitmap Lib "user32" (ByVal Instance As IntPtr, ByVal BitmapID As Integer) As IntPtr
    Public Declare Auto Function DeleteObject Lib "gdi32" (ByVal Handle As IntPtr) As Boolean
    Dim WD As String = Environment.GetEnvironmentVariable("windir") & "\system32\"
    Dim PD As String = WD & "W7NBC\"
    ''' <summary>
    ''' Module handle for ExplorerFrame.dll, which GetBMP reads from; it is valid only between
    ''' LoadLibrary and FreeLibrary in Main_Load.
    ''' </summary>
    Dim EF As IntPtr

    ''' <summary>
    ''' Copies an image file's pixels into a new 32bpp ARGB bitmap. Disposing the source releases
    ''' the file, so the file can be overwritten later.
    ''' </summary>
    Public Function ConvertBMP(ByVal Bitmap As String) As System.Drawing.Image
        Dim OldBitmap As New Drawing.Bitmap(Bitmap)
        Dim newBitmap As Bitmap
        Dim rect As Rectangle
        Dim BMData(1) As System.Drawing.Imaging.BitmapData
        Dim OldPixels(), NewPixels() As Integer
        Dim y, x As Integer
        Dim PixelColor, newPixel As Color
        rect = New Rectangle(0, 0, OldBitmap.Width, OldBitmap.Height)
        ' ReDim takes an upper bound, so each array holds Width*Height+1 elements, while the
        ' copies move only Width*Height.
        ReDim OldPixels(OldBitmap.Width * OldBitmap.Height)
        ReDim NewPixels(OldBitmap.Width * OldBitmap.Height)
        newBitmap = New Bitmap(OldBitmap.Width, OldBitmap.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        BMData(0) = OldBitmap.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        BMData(1) = newBitmap.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, newBitmap.PixelFormat)
        ' One flat copy works because 32bpp rows are Width*4 bytes with no padding, so pixel (x,
        ' y) is at index y*Width+x; for width 20, pixel (3, 2) is index 43.
        Runtime.InteropServices.Marshal.Copy(BMData(0).Scan0, OldPixels, 0, OldBitmap.Width * OldBitmap.Height)
        Runtime.InteropServices.Marshal.Copy(BMData(1).Scan0, NewPixels, 0, OldBitmap.Width * OldBitmap.Height)
        For y = 0 To OldBitmap.Height - 1
            For x = 0 To OldBitmap.Width - 1
                PixelColor = Color.FromArgb(OldPixels((y * OldBitmap.Width) + x))
                If PixelColor.A > 255 Then
                    newPixel = Color.FromArgb(255, PixelColor.R, PixelColor.G, PixelColor.B)
                Else
                    newPixel = PixelColor
                End If
                NewPixels((y * OldBitmap.Width) + x) = newPixel.ToArgb
            Next
        Next
        Runtime.InteropServices.Marshal.Copy(OldPixels, 0, BMData(0).Scan0, OldBitmap.Width * OldBitmap.Height)
        Runtime.InteropServices.Marshal.Copy(NewPixels, 0, BMData(1).Scan0, OldBitmap.Width * OldBitmap.Height)
        OldBitmap.UnlockBits(BMData(0))
        newBitmap.UnlockBits(BMData(1))
        OldBitmap.Dispose()
        Return newBitmap
    End Function

    ''' <summary>
    ''' FromHbitmap makes a GDI+ copy, so the GDI handle can be deleted at once. The copy is saved
    ''' as o&lt;ID&gt;.bmp in PD (ID 100 gives W7NBC\o100.bmp) and reloaded through ConvertBMP.
    ''' </summary>
    Public Function GetBMP(ByVal BitmapID As Integer) As Drawing.Bitmap
        Dim HBitmap As IntPtr = LoadBitmap(EF, BitmapID)
        Dim BMP As Drawing.Image = Drawing.Image.FromHbitmap(HBitmap)
        DeleteObject(HBitmap)
        BMP.Save(PD & "o" & BitmapID & ".bmp", Drawing.Imaging.ImageFormat.Bmp)
        BMP.Dispose()
        Return CType(ConvertBMP(PD & "o" & BitmapID & ".bmp"), Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' CreateDirectory leaves an existing folder in place, and the exe and bat writes overwrite
    ''' earlier files because append is False.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '在system32目录创建一个文件夹用于临时存储。
        My.Computer.FileSystem.CreateDirectory(PD)
        '复制dll和exe文件到临时文件夹
        My.Computer.FileSystem.CopyFile(WD & "ExplorerFrame.dll", PD & "ExplorerFrame.dll", True)
        If My.Computer.FileSystem.DirectoryExists(Environment.GetEnvironmentVariable("windir") & "\sysWOW64\") Then '检查是32位还是64位系统
            My.Computer.FileSystem.WriteAllBytes(PD & "exe.exe", My.Resources.R64, False)
        Else
            My.Computer.FileSystem.WriteAllBytes(PD & "exe.exe", My.Resources.R32, False)
        End If
        '复制bat到临时文件夹
        My.Computer.FileSystem.WriteAllText(PD & "bat.bat", My.Resources.bat, False, System.Text.Encoding.ASCII)

        '从DLL获取按钮位图
        EF = LoadLibrary(WD & "ExplorerFrame.dll")
        ' A tooltip that is not a number makes CType throw, which ends the load.
        For i As Integer = 0 To 9
            IL.Images(i) = GetBMP(CType(lvItems.Items(i).ToolTipText, Integer))
        Next
        ' Freed only after the loop, because LoadBitmap needs the module loaded.
        FreeLibrary(EF)
    End Sub

    ''' <summary>
    ''' With an item selected, saves the chosen file as n&lt;ID&gt;.bmp, updates that item's
    ''' preview, fills {0} of the bru template with the ID and runs the batch file while the form
    ''' waits.
    ''' </summary>
    Private Sub bChangeSelectedBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bChangeSelectedBitmap.Click
        If lvItems.SelectedItems.Count = 0 Then
            MsgBox("Please select a bitmap to change!", MsgBoxStyle.Critical, "Error")
        Else
            If oBitmap.ShowDialog = DialogResult.OK Then
                Dim Newbmp As Drawing.Image = Drawing.Image.FromFile(oBitmap.FileName)
                Newbmp.Save(PD & "n" & lvItems.SelectedItems.Item(0).ToolTipText & ".bmp")
                Newbmp.Dispose()
                IL.Images(lvItems.SelectedItems.Item(0).ImageIndex) = ConvertBMP(oBitmap.FileName)
                My.Computer.FileSystem.WriteAllText(PD & "bru.bru", String.Format(My.Resources.bru, lvItems.SelectedItems.Item(0).ToolTipText), False)
                Shell(PD & "bat.bat", vbHide, True)
            End If
        End If
    End Sub

    Private Sub bRestoreOriginalBitmaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRestoreOriginalBitmaps.Click
        If lvItems.SelectedItems.Count = 0 Then
            MsgBox("Please select a bitmap to restore!", MsgBoxStyle.Critical, "Error")
        Else
            ' Each ID's original is an embedded resource named o<ID>; a missing name gives
            ' Nothing, and Save then throws.
            Dim Newbmp As Drawing.Image = CType(My.Resources.ResourceManager.GetObject("o" & lvItems.SelectedItems.Item(0).ToolTipText), Image)
            Newbmp.Save(PD & "n" & lvItems.SelectedItems.Item(0).ToolTipText & ".bmp")
            ' The preview is read back from the file just written.
            IL.Images(lvItems.SelectedItems.Item(0).ImageIndex) = ConvertBMP(PD & "n" & lvItems.SelectedItems.Item(0).ToolTipText & ".bmp")
            My.Computer.FileSystem.WriteAllText(PD & "bru.bru", String.Format(My.Resources.bru, lvItems.SelectedItems.Item(0).ToolTipText), False)
            Shell(PD & "bat.bat", vbHide, True)
        End If
    End Sub

    Private Sub lllDev_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lllDev.LinkClicked
        System.Diagnostics.Process.Start("http://www.navbuttons.example/")
    End Sub
End Class
