Imports GarviLin.BLL
Imports System.Data.SqlClient
Imports GarviLin.hrUniLibrary
Imports GarviLin
Partial Public Class LuongVaPhuCap
    Inherits System.Windows.Forms.UserControl
#Region " Windows Form Designer generated code "
#End Region

End Class
