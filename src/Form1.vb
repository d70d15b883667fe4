' Holds the designer-generated half of Form1, which inherits its base behaviour from
' JK_Bibliotekax_4.Form_Pusta. It declares the controls that the designer code creates and lays
' out: radio buttons, buttons, labels, numeric inputs, panels, table layouts and data grids with
' their named columns. Dispose releases the designer's component container and then hands off to
' the base form. Three CDNBase objects and a demo flag are kept as fields so every method of the
' form shares one instance of each.
Imports System.Runtime.InteropServices
Imports CDNBase
Imports System.Data.SqlClient
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.DOK
Imports JK_Bibliotekax_4.KNT

Imports System.Data.SqlClient.SqlConnection


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when disposing the container throws, so
        ' the base form is always torn down.
        Try
            ' disposing is False when the call comes from the finalizer, and other managed objects
            ' must not be touched then. The container exists only if the designer created one,
            ' hence the Nothing check.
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
    ''' WithEvents lets form methods subscribe through Handles clauses. Assigning a different
    ''' control to such a field moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents RadioButton_KNT_Osoba As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_KNT_Firma As System.Windows.Forms.RadioButton
    Friend WithEvents Button_KNT_Zapisz As System.Windows.Forms.Button

    ''' <summary>
    ''' Each panel groups a set of the controls below so that whole screens can be shown or hidden
    ''' together.
    ''' </summary>
    Friend WithEvents Panel_Dokument As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_DOK_Zapisz As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button_DOK_Dodaj As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button_DOK_Filtruj_Kasuj As System.Windows.Forms.Button
    Friend WithEvents Button_DOK_Filtruj As System.Windows.Forms.Button
    Friend WithEvents TextBox_DOK_Filtr As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Button_DOK_KasujPozycje As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_DOK_Ilosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid's columns are declared separately: the LP column and the block from MAG3_ID through
    ''' Wartosc.
    ''' </summary>
    Friend WithEvents DGV_DOK_ELEM As System.Windows.Forms.DataGridView
    Friend WithEvents Label_DOK_Wartosc As System.Windows.Forms.Label
    Friend WithEvents Button_DOK_10 As System.Windows.Forms.Button
    Friend WithEvents Button_DOK_5 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_DOK_Bonus As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DGV_Towary As System.Windows.Forms.DataGridView
    Friend WithEvents Label_DOK_kontrahent As System.Windows.Forms.Label
    ''' <summary>
    ''' Keeping grid columns as fields lets code reach a cell through the column's Index or Name,
    ''' which stays correct if the columns are reordered in the designer.
    ''' </summary>
    Friend WithEvents DGV_DOK_ELEM_LP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_DOK_Minus As System.Windows.Forms.Button
    Friend WithEvents Button_DOK_Plus As System.Windows.Forms.Button
    Friend WithEvents Button_DOK_Minus2 As System.Windows.Forms.Button
    Friend WithEvents Button_DOK_Plus2 As System.Windows.Forms.Button
    Friend WithEvents Button_Koniec0 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_DOK_Cofnij_do_Kontrahent As System.Windows.Forms.Button
    Friend WithEvents Button_DOK_Cofnij_do_Dokumentu As System.Windows.Forms.Button
    Friend WithEvents DGV_KNT As System.Windows.Forms.DataGridView
    Friend WithEvents DGV_KNT_KntID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_KNT_KOD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_KNT_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_KNT_NIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button_KNT_Anuluj As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_KNT_BlokadaPlatnosci As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Lista_KNT As System.Windows.Forms.Button
    Friend WithEvents Button_Lista_Towarow As System.Windows.Forms.Button
    ''' <summary>
    ''' This panel and its grid, layouts, buttons and filter text box, along with the DGV_Cennik
    ''' columns, make up one screen.
    ''' </summary>
    Friend WithEvents Panel_Cennik As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DGV_Cennik As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Cennik_WyborDokumentu As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button_Cennik_FiltrujKasuj As System.Windows.Forms.Button
    Friend WithEvents Button_Cennik_Filtruj As System.Windows.Forms.Button
    Friend WithEvents TextBox_Cennik_Filtruj As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button_KNT_FormaPlatnosci_WDol As System.Windows.Forms.Button
    Friend WithEvents Button_KNT_FormaPlatnosci_Minus As System.Windows.Forms.Button
    Friend WithEvents Button_KNT_FormaPlatnosci_Plus As System.Windows.Forms.Button
    Friend WithEvents Button_Logowanie_Operator_WDol As System.Windows.Forms.Button
    Friend WithEvents DGV_Towary_Towar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_TwrId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ELEM_MAG3_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ELEM_TwrID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ELEM_Kod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ELEM_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ELEM_Cena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ELEM_Ilosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DOK_ELEM_Wartosc As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The DGV_Cennik columns are referenced by object, so adding a column to the grid does not
    ''' shift code that reads these cells.
    ''' </summary>
    Friend WithEvents DGV_Cennik_TwrId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Cennik_Kod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Cennik_EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Cennik_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Cennik_Cena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Cennik_JM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Cennik_Stan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Cennik_Dostepne As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A Dim field in a class is Private. Because the field is named Application, an unqualified
    ''' Application inside Form1 resolves to this CDNBase object instead of
    ''' System.Windows.Forms.Application. Calls such as Run or DoEvents on the WinForms type
    ''' therefore need the full namespace here.
    ''' </summary>
    Dim Application As CDNBase.Application
    ''' <summary>
    ''' Login and Sesja stay Nothing until code assigns them, so any member that uses them must run
    ''' after that assignment.
    ''' </summary>
    Dim Login As CDNBase.ILogin
    Dim Sesja As CDNBase.AdoSession

    ''' <summary>
    ''' demo is Public, so code outside the form can set it. Like any Boolean field, it starts as
    ''' False.
    ''' </summary>
    Public demo As Boolean


End Class
