' Designer-generated half of the Form1 class, built on Form_Pusta, which declares the form's
' buttons, checkboxes, label and tooltip and releases the designer's component container when the
' form is disposed.
Imports JK_Bibliotekax_4.JK_Bibliotekax

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally guarantees base cleanup even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind these controls' events.
    ''' </summary>
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents CheckBox_DoWyslania As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Uzupelnij_Z_OPT As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Anulowany As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label_Status_Zestawu As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Anulowane As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Odblokuj As System.Windows.Forms.Button


End Class
