' Part of the feeds form, declaring its constructor and the Boolean state flags it keeps, all
' starting False, with Constructing raised only while InitializeComponent runs.
Imports System.Math
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Input
Imports System.Data.OleDb
Imports System.Xml.XPath
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports RALRANIX.Feeds
Imports System

Partial Public Class frmFeeds
    Inherits System.Windows.Forms.Form

    Private Constructing As Boolean = False
    Private autoUpdate As Boolean = False



#Region "Initialisation"
    Public Sub New()
        ' Set before InitializeComponent and cleared after it returns, so the flag reads True for
        ' the whole of that call and False once the controls exist.
        Constructing = True
        InitializeComponent()
        Constructing = False
    End Sub

#End Region

#Region "Form Functions"
    Private mixIngredientGridSetup As Boolean = False

    Private mixCompositionGridSetup As Boolean = False
    Private MixIngredientsSummarySetup As Boolean = False
    Private isMoving As Boolean = False

#End Region

#Region "TreeLines Drag and Drop"
    Public dragging As Boolean = False

#End Region
End Class
