Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Math
Imports System.Resources


Partial Public Class DataControl
  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
