''' <summary>
''' Window where 開始 shows the EXIF text and file path while EXIF display is on.
''' </summary>
Public Class EXIF情報

End Class
