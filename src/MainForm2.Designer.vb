<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer
    Public _toolTip As System.Windows.Forms.ToolTip
    Public WithEvents PollTimer As System.Windows.Forms.Timer
    Public ExcelOpenDialog As System.Windows.Forms.OpenFileDialog
    Private _controller As IPlanTable = Nothing
    Private _blockMover As AxisPanel = Nothing
    Private _excelHelper As ExcelOutputHelper = New ExcelOutputHelper()
    Private _directionLabels As System.Windows.Forms.Label()
    Private _positionLabels As System.Windows.Forms.Label()
    Private _unitLabels As System.Windows.Forms.Label()
    Private _blockMoveSizeTextBoxes As System.Windows.Forms.TextBox()
    Private _resetButtons As System.Windows.Forms.Button()
    Private _returnHButtons As System.Windows.Forms.Button()
    Private _returnRButtons As System.Windows.Forms.Button()
    Private _stopButtons As System.Windows.Forms.Button()
    Private _blockMoveButtons As System.Windows.Forms.Button()
    Private _moveFButtons As System.Windows.Forms.Button()
    Private _moveBButtons As System.Windows.Forms.Button()
    Private _setPositionButtons As System.Windows.Forms.Button()

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not _components Is Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
