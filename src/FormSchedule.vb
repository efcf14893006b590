' Designer-generated half of a Windows Forms form that declares its controls as fields: day labels
' paired with list text boxes, a close button and a private current-date field. Its Dispose
' override releases the designer's component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSchedule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' components stays Nothing when no components were added, and is released only on an
            ' explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and Friend exposes
    ''' them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents lblList12 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay12 As System.Windows.Forms.Label
    Friend WithEvents lblList5 As System.Windows.Forms.TextBox
    Friend WithEvents lblList18 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay18 As System.Windows.Forms.Label
    Friend WithEvents lblList11 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay11 As System.Windows.Forms.Label
    Friend WithEvents lblList4 As System.Windows.Forms.TextBox
    Friend WithEvents lblList17 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay17 As System.Windows.Forms.Label
    Friend WithEvents lblList10 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay10 As System.Windows.Forms.Label
    Friend WithEvents lblList3 As System.Windows.Forms.TextBox
    Friend WithEvents lblList16 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay16 As System.Windows.Forms.Label
    Friend WithEvents lblList9 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay9 As System.Windows.Forms.Label
    Friend WithEvents lblList2 As System.Windows.Forms.TextBox
    Friend WithEvents lblList15 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay15 As System.Windows.Forms.Label
    Friend WithEvents lblList8 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay8 As System.Windows.Forms.Label
    Friend WithEvents lblList1 As System.Windows.Forms.TextBox
    Friend WithEvents fcClose As System.Windows.Forms.Button

    ''' <summary>
    ''' Holds the Date default, midnight of 1 January 0001, until assigned.
    ''' </summary>
    Private mmCurrentDate As Date

End Class
