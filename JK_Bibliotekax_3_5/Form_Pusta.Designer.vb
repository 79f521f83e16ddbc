<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Pusta
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._Form_Opcje = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_Polaczenie = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Parametry = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_UstawieniaSMTP = New System.Windows.Forms.ToolStripMenuItem()
        Me._Form_Opcje.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Polaczenie, Me.TSMI_Parametry, Me.TSMI_UstawieniaSMTP})
        Me._Form_Opcje.Name = "_Form_Opcje"
        '
        'TSMI_Polaczenie
        '
        Me.TSMI_Polaczenie.Name = "TSMI_Polaczenie"
        Me.TSMI_Polaczenie.Text = "Ustawienia połączenia"
        '
        'TSMI_Parametry
        '
        Me.TSMI_Parametry.Name = "TSMI_Parametry"
        Me.TSMI_Parametry.Text = "Parametry dodatkowe"
        '
        'TSMI_UstawieniaSMTP
        '
        Me.TSMI_UstawieniaSMTP.Name = "TSMI_UstawieniaSMTP"
        Me.TSMI_UstawieniaSMTP.Text = "Ustawienia SMTP"
        Me.TSMI_UstawieniaSMTP.Visible = False
        '
        'Form_Pusta
        '
        Me.ContextMenuStrip = Me._Form_Opcje
        Me.Name = "Form_Pusta"
        Me._Form_Opcje.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents _Form_Opcje As System.Windows.Forms.ContextMenuStrip
    Protected WithEvents TSMI_Polaczenie As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents TSMI_Parametry As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents TSMI_UstawieniaSMTP As System.Windows.Forms.ToolStripMenuItem

End Class
