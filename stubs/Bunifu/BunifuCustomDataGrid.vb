' Stand-in for the Bunifu UI grid control (Bunifu.Framework.UI.BunifuCustomDataGrid), which no
' registry serves: a plain DataGridView with the properties RenviRex's designers set.

Public Class BunifuCustomDataGrid
    Inherits DataGridView

    Public Property HeaderBgColor As Color
        Get
            Return ColumnHeadersDefaultCellStyle.BackColor
        End Get
        Set(value As Color)
            ColumnHeadersDefaultCellStyle.BackColor = value
        End Set
    End Property

    Public Property HeaderForeColor As Color
        Get
            Return ColumnHeadersDefaultCellStyle.ForeColor
        End Get
        Set(value As Color)
            ColumnHeadersDefaultCellStyle.ForeColor = value
        End Set
    End Property

    Public Shadows Property DoubleBuffered As Boolean
        Get
            Return MyBase.DoubleBuffered
        End Get
        Set(value As Boolean)
            MyBase.DoubleBuffered = value
        End Set
    End Property

End Class
