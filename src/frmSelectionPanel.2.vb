Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class frmSelectionPanel

    Inherits System.Windows.Forms.Form
End Class
