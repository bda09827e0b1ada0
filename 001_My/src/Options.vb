' Designer-generated half of a Windows Forms dialog that declares its controls as WithEvents
' fields and releases the component container when the form is disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose call (disposing is True) and
            ' only if the designer created one; a finalizer call skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still frees its handle and child controls even
            ' if releasing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents nudD As System.Windows.Forms.NumericUpDown
    Friend WithEvents lDay As System.Windows.Forms.Label
    Friend WithEvents nudW As System.Windows.Forms.NumericUpDown
    Friend WithEvents lWeek As System.Windows.Forms.Label
    Friend WithEvents nudM As System.Windows.Forms.NumericUpDown
    Friend WithEvents lMonth As System.Windows.Forms.Label
    Friend WithEvents nudY As System.Windows.Forms.NumericUpDown
    Friend WithEvents lYear As System.Windows.Forms.Label
    Friend WithEvents lPre As System.Windows.Forms.Label
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bReset As System.Windows.Forms.Button
    Friend WithEvents bSave As System.Windows.Forms.Button
    Friend WithEvents pLTColor As System.Windows.Forms.Panel
    Friend WithEvents pLBColor As System.Windows.Forms.Panel
    Friend WithEvents pETColor As System.Windows.Forms.Panel
    Friend WithEvents pEBColor As System.Windows.Forms.Panel
    Friend WithEvents cbVL As System.Windows.Forms.CheckBox
    Friend WithEvents cbHL As System.Windows.Forms.CheckBox
    Friend WithEvents lVL As System.Windows.Forms.Label
    Friend WithEvents t As System.Windows.Forms.Timer

End Class
