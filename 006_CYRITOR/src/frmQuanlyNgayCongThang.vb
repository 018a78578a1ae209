''' <summary>Workdays of the month (menu 4304): the workdays read from an Excel sheet (frmNgayCongThangExcel).</summary>
Public Class frmQuanlyNgayCongThang
    Inherits frmNgayCongThangExcel
End Class
