Imports SOLVEVIK.Module
Imports SOLVEVIK.Values

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because this field is declared WithEvents, any method of this partial class can subscribe to
    ''' its events with a Handles clause naming it, so renaming the field breaks each such clause.
    ''' Its drop-down items are whatever its DropDownItems collection holds.
    ''' </summary>
    Friend WithEvents TSDDBcurve As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSScurve As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents xxxxxxxxxx As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Each PictureBox shows only the image assigned to its Image property and stays blank while
    ''' that property is Nothing.
    ''' </summary>
    Friend WithEvents PBSelection As System.Windows.Forms.PictureBox
    Friend WithEvents PBOperationsConditions As System.Windows.Forms.PictureBox
    Friend WithEvents PBgeneral As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Declaring a menu item field does not place it on any strip; it appears only once added to a
    ''' drop-down's item collection.
    ''' </summary>
    Friend WithEvents TSMsetDefaultColor As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators only draw a divider between neighbouring strip items and take no input.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripLabel displays text but cannot take focus.
    ''' </summary>
    Friend WithEvents TslProgress As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSSprogress As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A single ToolTip component can hold a tip for any number of controls, each set through
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents RBpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TSMfrmSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMfrmCurve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSDDBproposal As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSSproposal As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBclearAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSclearAll As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMprgInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMlimit As System.Windows.Forms.ToolStripMenuItem

#Region " declarations "

    '--------------------------------------------------------------------------
    '  Nome: Declarations
    '--------------------------------------------------------------------------

#End Region

End Class
