Imports XSP
Imports XCM.clsConst
Imports XCM.frmBase
Imports XCM.clsRoutines

Partial Public Class BCP010F020
    Inherits BCP000F010

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the components throws, so the
        ' base form still releases its own resources.
        Try
            ' Components are disposed only on an explicit Dispose call, when disposing is True; on
            ' the finalizer path other managed objects may already be gone. components stays
            ' Nothing when no designer components were added, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

#Region " Variables "

    ''' <summary>
    ''' Formulario instanciador
    ''' </summary>
    Private OwnerForm As XCM.frmBase
    ''' <summary>
    ''' Value-type field that holds the zero value of Enum_LendUnit until it is assigned.
    ''' </summary>
    Private pValueUnit As Enum_LendUnit

    ''' <summary>
    ''' Clase de Búsqueda
    ''' </summary>
    Private clsSch As XSP.clsSearch
    ''' <summary>
    ''' Also starts at the zero value of its enum, so code that reads it before it is set sees that
    ''' value, not Nothing.
    ''' </summary>
    Private fret As XCM.frmBase.Enum_FormReturn

    ''' <summary>
    ''' DictionaryEntry is a structure, so this field is never Nothing. Until it is set, both Key
    ''' and Value are Nothing, and code that reads it must test Key or Value rather than the field
    ''' itself.
    ''' </summary>
    Private retSch As DictionaryEntry

    ''' <summary>
    ''' Starts as Nothing and must be checked before use.
    ''' </summary>
    Private frmBCP010F010 As BCP010F010
#End Region

#Region " TabControl - Búsqueda "

    ''' <summary>
    ''' Controles TAB_001
    ''' </summary>
    Private ReadOnly TABCONTROLS_001() As datSearchInput
    ''' <summary>
    ''' Controles TAB_002
    ''' </summary>
    Private ReadOnly TABCONTROLS_002() As datSearchInput
    ''' <summary>
    ''' Controles TAB_003
    ''' </summary>
    Private ReadOnly TABCONTROLS_003() As datSearchInput

    ''' <summary>
    ''' ReadOnly fixes only the array reference. It can be assigned only in its declaration or in a
    ''' constructor of this class, and its elements can still be replaced later. If it is never
    ''' assigned, it stays Nothing.
    ''' </summary>
    Private ReadOnly TABCONTROLS_004() As datSearchInput

    Private ReadOnly TABCONTROLS_005() As datSearchInput

    Private ReadOnly TABCONTROLS_006() As datSearchInput

    Private ReadOnly TABCONTROLS_007() As datSearchInput
    ''' <summary>
    ''' Last of eight arrays of the same kind. Any array added here must be assigned in the
    ''' declaration or in a constructor, or it remains Nothing.
    ''' </summary>
    Private ReadOnly TABCONTROLS_008() As datSearchInput

#End Region

End Class
