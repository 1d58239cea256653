' Sets up the form's state and helper objects before the designer builds its controls, and
' releases designer components on disposal.
#Region " Imports statements "

Imports System
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.ComponentModel

#End Region 'Imports statements

Partial Public Class DataControl
	Inherits System.Windows.Forms.Form

#Region " Component Designer generated code "
    Public Sub New()
        MyBase.New()
        ' Upper bound 2 gives three slots, indices 0 to 2, each Nothing until assigned.
        strSuppliedValueString = New String(2) {}
        EditMode = False
        StructureEditable = False
        dsFilter = New ds_pKa()
        blRestoringCurrentRecord = False
        MolControl = New MolWtCtrl.MolWtCtrl()
        MainFormLoading = False
        SplashScreenClass = New SplashScreen.SplashScreenClass()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, not from a finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
