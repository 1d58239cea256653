Namespace SplashScreen

    ''' <summary>
    ''' The splash shown while DataControl loads, and the About box of Help > About pKaView.
    ''' </summary>
    Public Class SplashScreenClass
        Inherits System.Windows.Forms.Form

        Friend WithEvents lblProgram As System.Windows.Forms.Label
        Friend WithEvents cmdOK As System.Windows.Forms.Button

        Public Sub New()
            MyBase.New()
            ' Resources come from DataControl's resource file, not this form's, so the
            ' "$this.Icon" read below is the icon stored for DataControl.
            Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(DataControl))
            Me.lblProgram = New System.Windows.Forms.Label()
            Me.cmdOK = New System.Windows.Forms.Button()
            Me.lblProgram.Location = New System.Drawing.Point(12, 20)
            Me.lblProgram.Size = New System.Drawing.Size(290, 40)
            Me.lblProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.lblProgram.Text = My.Application.Info.Title & " version " & My.Application.Info.Version.ToString()
            ' With this result set, a click on OK closes the form when it was opened by
            ' ShowDialog, which then returns OK; AcceptButton below gives Enter the same effect.
            Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.cmdOK.Location = New System.Drawing.Point(120, 75)
            Me.cmdOK.Text = "OK"
            Me.AcceptButton = Me.cmdOK
            Me.ClientSize = New System.Drawing.Size(314, 112)
            Me.Controls.Add(Me.lblProgram)
            Me.Controls.Add(Me.cmdOK)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "About " & My.Application.Info.Title
        End Sub
    End Class
End Namespace
