#Region "Imports"

Imports System
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Web
Imports System.Web.HttpUtility
Imports Timer = System.Windows.Forms.Timer
Imports System.Threading.WaitHandle


#End Region

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

#End Region

End Class
