''' <summary>
''' Custom search (menu "جستجوي دلخواه"): the free text search over law captions and texts.
''' </summary>
Public Class frmSearchManual
End Class
