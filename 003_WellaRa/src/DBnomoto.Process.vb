' Part of the DBnomoto form that gives it one Process object whose events the form can handle.
Imports Microsoft.VisualBasic

Imports System
Imports System.Math
Imports System.Security
Imports System.Windows
Imports System.Diagnostics

Imports VB = Microsoft.VisualBasic
Imports System.Security.Cryptography


Partial Public Class DBnomoto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets this form's methods bind to the process's events through Handles clauses.
    ''' </summary>
    Private WithEvents objProcess As New Process    '// Processクラスの作成

End Class
