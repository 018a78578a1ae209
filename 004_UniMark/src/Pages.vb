''' <summary>
''' The accumulated-results view a summary opens another screen at: a student's transcript
''' (frmBangDiemView's kind: 0 term, 1 year, 2 whole course, 3 accumulated) and the study-results
''' statistics (its period list, in the same order).
''' </summary>
Public Enum Pages
    Pages_tiet = 3
    Pages_ketqua_tiet = 3
End Enum
