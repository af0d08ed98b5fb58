Option Explicit On
Option Strict On

Imports System.Math
Imports System.Drawing.Drawing2D


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
