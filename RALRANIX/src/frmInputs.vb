' Declares part of a Windows Forms input form: Krypton text boxes, a label and a combo box
' declared WithEvents, shared Boolean flags, and shared references to the current farm, group,
' animal and stage objects.
Imports RALRANIX.ClassDefinitions
Imports RALRANIX.Foundation
Imports RALRANIX.Optimization

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInputs
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtBTPID_L1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtBTP_L1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtBactOtherPepUp As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblGroup_Panting As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbGroup_Panting As ComponentFactory.Krypton.Toolkit.KryptonComboBox

#Region "Public Shared Variables"
    ''' <summary>
    ''' Being Shared, these flags and the fields below hold one value for the whole application, so
    ''' every frmInputs instance sees the same settings.
    ''' </summary>
    Public Shared IgnoreMetricSelectionChangedEvent As Boolean
    Public Shared IgnoreRationBasisChangedEvent As Boolean
    Public Shared IgnoreEnergyUnitChangedEvent As Boolean
    Public Shared _currentPage As ComponentFactory.Krypton.Navigator.KryptonPage
    Public Shared currentObjLevel As Integer

    ''' <summary>
    ''' These references are Nothing until assigned, so readers must check before use.
    ''' </summary>
    Public Shared objCurrentFarmInfo As FarmInfo
    Public Shared objCurrentGroupInfo As GroupInfo
    Public Shared objCurrentAnimalInfo As AnimalInfo
    Public Shared objCurrentStageInfo As StageInfo
#End Region

#Region "Properties"
    ''' <summary>
    ''' Unlike the Shared fields above, this value belongs to each form instance.
    ''' </summary>
    Private strFarmName As String
#End Region

End Class
