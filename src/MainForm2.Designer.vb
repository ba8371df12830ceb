<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer
    Public _toolTip As System.Windows.Forms.ToolTip
    Public WithEvents PollTimer As System.Windows.Forms.Timer
    Public ExcelOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _setPosition2Button As System.Windows.Forms.Button
    Friend WithEvents _setPosition1Button As System.Windows.Forms.Button
    Friend WithEvents _setPosition0Button As System.Windows.Forms.Button
    Friend WithEvents _outputXyzButton As System.Windows.Forms.Button
    Friend WithEvents _excelNewBookButton As System.Windows.Forms.Button
    Friend WithEvents _excelOpenBookButton As System.Windows.Forms.Button
    Friend WithEvents _outputTo1RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _outputTo0RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _outputToGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _stop3Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove7Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove6Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _returnHome3Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference3Button As System.Windows.Forms.Button
    Friend WithEvents _reset3Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward15Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward14Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward13Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward12Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward15Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward14Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward13Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward12Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward11Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward10Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward9Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward8Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward11Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward10Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward9Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward8Button As System.Windows.Forms.Button
    Friend WithEvents _stop2Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove5Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove4Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _returnHome2Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference2Button As System.Windows.Forms.Button
    Friend WithEvents _reset2Button As System.Windows.Forms.Button
    Friend WithEvents _reset1Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference1Button As System.Windows.Forms.Button
    Friend WithEvents _returnHome1Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _blockMove2Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove3Button As System.Windows.Forms.Button
    Friend WithEvents _stop1Button As System.Windows.Forms.Button
    Friend WithEvents _stop0Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove1Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove0Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize0TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _returnHome0Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference0Button As System.Windows.Forms.Button
    Friend WithEvents _reset0Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward0Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward1Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward2Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward3Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward0Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward1Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward2Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward3Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward7Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward6Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward5Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward4Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward4Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward5Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward6Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward7Button As System.Windows.Forms.Button
    Friend WithEvents _returnHomeExtendedButton As System.Windows.Forms.Button
    Friend WithEvents _unitLabel2 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _unitLabel1 As System.Windows.Forms.Label
    Friend WithEvents _unitLabel0 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel0 As System.Windows.Forms.Label
    Friend WithEvents _unitLabel3 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _unitLabel4 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel4 As System.Windows.Forms.Label
    Friend WithEvents _stop4Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove9Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove8Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _returnHome4Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference4Button As System.Windows.Forms.Button
    Friend WithEvents _reset4Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward19Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward18Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward17Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward16Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward19Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward18Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward17Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward16Button As System.Windows.Forms.Button
    Friend WithEvents _unitLabel5 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel5 As System.Windows.Forms.Label
    Friend WithEvents _stop5Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove11Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove10Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _returnHome5Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference5Button As System.Windows.Forms.Button
    Friend WithEvents _reset5Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward23Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward22Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward21Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward20Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward23Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward22Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward21Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward20Button As System.Windows.Forms.Button
    Friend WithEvents _unitLabel6 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel6 As System.Windows.Forms.Label
    Friend WithEvents _stop6Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove13Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove12Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize6TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _returnHome6Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference6Button As System.Windows.Forms.Button
    Friend WithEvents _reset6Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward27Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward26Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward25Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward24Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward27Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward26Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward25Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward24Button As System.Windows.Forms.Button
    Friend WithEvents _unitLabel7 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel7 As System.Windows.Forms.Label
    Friend WithEvents _stop7Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove15Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove14Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize7TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _returnHome7Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference7Button As System.Windows.Forms.Button
    Friend WithEvents _reset7Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward31Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward30Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward29Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward28Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward31Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward30Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward29Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward28Button As System.Windows.Forms.Button
    Friend WithEvents _unitLabel8 As System.Windows.Forms.Label
    Friend WithEvents _positionLabel8 As System.Windows.Forms.Label
    Friend WithEvents _stop8Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove17Button As System.Windows.Forms.Button
    Friend WithEvents _blockMove16Button As System.Windows.Forms.Button
    Friend WithEvents _blockMoveSize8TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _returnHome8Button As System.Windows.Forms.Button
    Friend WithEvents _returnReference8Button As System.Windows.Forms.Button
    Friend WithEvents _reset8Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward35Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward34Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward33Button As System.Windows.Forms.Button
    Friend WithEvents _moveBackward32Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward35Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward34Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward33Button As System.Windows.Forms.Button
    Friend WithEvents _moveForward32Button As System.Windows.Forms.Button
    Friend WithEvents _setPosition3Button As System.Windows.Forms.Button
    Friend WithEvents _setPosition4Button As System.Windows.Forms.Button
    Friend WithEvents _setPosition5Button As System.Windows.Forms.Button
    Friend WithEvents _setPosition6Button As System.Windows.Forms.Button
    Friend WithEvents _setPosition7Button As System.Windows.Forms.Button
    Friend WithEvents _setPosition8Button As System.Windows.Forms.Button
    Friend WithEvents _directionLabel0 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel5 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel4 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel11 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel10 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel9 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel8 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel7 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel6 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel17 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel16 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel15 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel14 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel13 As System.Windows.Forms.Label
    Friend WithEvents _directionLabel12 As System.Windows.Forms.Label
    Private _controller As IPlanTable = Nothing
    Private _blockMover As AxisPanel = Nothing
    Private _excelHelper As ExcelOutputHelper = New ExcelOutputHelper()
    Private _directionLabels As System.Windows.Forms.Label()
    Private _positionLabels As System.Windows.Forms.Label()
    Private _directionLabels2 As System.Windows.Forms.Label()
    Private _blockMoveSizeTextBoxes As System.Windows.Forms.TextBox()
    Private _blockMoveButtons As System.Windows.Forms.Button()
    Private _returnHButtons As System.Windows.Forms.Button()
    Private _resetButtons As System.Windows.Forms.Button()
    Private _returnHomeButtons As System.Windows.Forms.Button()
    Private _blockMoveButtons2 As System.Windows.Forms.Button()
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
