<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its window handle and child
        ' controls when disposing the component container throws; without it, that exception would
        ' skip the base cleanup.
        Try
            ' disposing is False when this runs from the finalizer, and other managed objects may
            ' already be finalized then, so the container is only touched on an explicit Dispose.
            ' components stays Nothing when the designer placed no container-owned components on
            ' the form, which is why it is tested first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must stay last and run on every path, because the base class disposes the
            ' controls in the Controls collection and destroys the window handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The fixed step of the scale boxes. Decimal holds base-ten fractions such as 0.1 exactly,
    ''' which Double does not.
    ''' </summary>
    Private incr As Decimal = 1

    ''' <summary>
    ''' This field is public, so code outside the form can read or replace it. It is Nothing until
    ''' an Analysis is assigned.
    ''' </summary>
    Public B_ana As Analysis
    ''' <summary>
    ''' An array field starts as Nothing. Reading Length or indexing it before an array is assigned
    ''' throws a NullReferenceException, and an empty array is not the same as Nothing.
    ''' </summary>
    Public Overlays As Analysis()

    ''' <summary>
    ''' This is Nothing until a Settings instance is assigned.
    ''' </summary>
    Public sett As Settings
    ''' <summary>
    ''' This is Nothing until a button is assigned, so Nothing means no model button is selected.
    ''' </summary>
    Private SelectedModelButton As Button


    ''' <summary>
    ''' This table is Nothing until it is created. It is public, so other code can replace it.
    ''' </summary>
    Public UserDataTable As DataTable

    Public AboutText As String

    ''' <summary>
    ''' Tooltip to show on chart.
    ''' </summary>
    Private ChartTooltip As ToolTip
    ''' <summary>
    ''' Point is a structure, so this field starts at (0, 0) rather than Nothing. It cannot be
    ''' tested for Nothing to tell whether it has been set.
    ''' </summary>
    Private TipPoint As Point
    ''' <summary>
    ''' A Boolean field starts as False until it is set.
    ''' </summary>
    Public checkbox1_checked As Boolean
End Class
