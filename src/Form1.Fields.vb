' Holds the form's shared state (a text box grid, row and column trackers, colors, pen styles,
' context menus and recent file names), builds the form by running the base constructor before the
' designer setup, and releases designer components on disposal.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms.Clipboard

Imports System.IO.File

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "all types and variables"

    ''' <summary>
    ''' VB array bounds are inclusive, so this grid has 11 by 10 text box slots.
    ''' </summary>
    Dim f(10, 9) As TextBox
    Dim headervalue As Int32 = 49
    Dim fieldheight As Int32 = 21
    Dim maxscroll As Int32 = 50
    ''' <summary>
    ''' These row and column trackers start below zero, outside every valid array index.
    ''' </summary>
    Dim r As Int32 = -2
    Dim last_r As Int32 = -1
    Dim last_c As Int32 = -1

    Dim clr1a As Color = Color.FromKnownColor(KnownColor.Control) 'default form color.
    Dim clr1b As Color = Color.FromArgb(255, 255, 255)
    Dim clr2 As Color = Color.White
    Dim clr3 As Color = Color.LightBlue

    Dim pointoforigin(9) As PointF
    Dim currentrow As Int32 = -1
    ''' <summary>
    ''' Pen colors and dash styles each hold 1000 entries, indexed 0 to 999.
    ''' </summary>
    Dim pens_color(999) As Color
    Dim dashstyle(999) As DashStyle

    Public PGNContextMenu_P As New ContextMenu
    Public PGNContextMenu_G As New ContextMenu
    Public PGNContextMenu_N As New ContextMenu

    '------------------------
    Dim recentfiles(3) As String 'the file names stored here
    '---------------------------

    Dim samplemap As Boolean = False
    Dim preregistered As String = ""

#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Designer components are released only on explicit disposal, but the base Dispose
            ' call runs in every case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
