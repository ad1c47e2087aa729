' Holds the main form's shared state: ten event-wired web browser fields (wb0 to wb9), ten
' event-wired MyXmlDocument feed fields (xm0 to xm9), two lists that start empty, and an Mht
' Builder. The constructor builds the designer controls, and Dispose releases the designer
' components before the base form.
Imports System.Windows.Forms
Imports Shell32
Imports System.Runtime.InteropServices
Imports System.Xml.XPath
Imports Mht
Imports WindowsApplication.FormMain

Partial Public Class FormMain
	Inherits System.Windows.Forms.Form

#Region "Variables	"

#Region "Browsers and feed documents"
	''' <summary>
	''' WithEvents lets the form's methods with Handles clauses receive each browser's events.
	''' </summary>
	Private WithEvents wb0 As New ExWebBrowser
	Private WithEvents wb1 As New ExWebBrowser
	Private WithEvents wb2 As New ExWebBrowser
	Private WithEvents wb3 As New ExWebBrowser
	Private WithEvents wb4 As New ExWebBrowser
	Private WithEvents wb5 As New ExWebBrowser
	Private WithEvents wb6 As New ExWebBrowser
	Private WithEvents wb7 As New ExWebBrowser
	Private WithEvents wb8 As New ExWebBrowser
	Private WithEvents wb9 As New ExWebBrowser
	Private arrwb As New List(Of WebBrowser)

	Private WithEvents xm0 As New MyXmlDocument
	Private WithEvents xm1 As New MyXmlDocument
	Private WithEvents xm2 As New MyXmlDocument
	Private WithEvents xm3 As New MyXmlDocument
	Private WithEvents xm4 As New MyXmlDocument
	Private WithEvents xm5 As New MyXmlDocument
	Private WithEvents xm6 As New MyXmlDocument
	Private WithEvents xm7 As New MyXmlDocument
	Private WithEvents xm8 As New MyXmlDocument
	Private WithEvents xm9 As New MyXmlDocument
	''' <summary>
	''' Created empty as declared, like arrwb.
	''' </summary>
	Private arrxm As New List(Of MyXmlDocument)

#End Region
	Private _mht As New Builder

#End Region

	Public Sub New()
		InitializeComponent()
	End Sub

	'Form는 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			' components stays Nothing when the designer added no components, so this check avoids
			' calling Dispose on Nothing.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Finally runs the base disposal even if components.Dispose throws.
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Windows Form 디자이너에 필요합니다.

End Class
