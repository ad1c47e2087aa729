Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Data.SQLite

Partial Public Class FormMain
	Inherits System.Windows.Forms.Form

#Region "KeyDown"
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		Select Case m.Msg
			Case 22		''セッション終了を検出

			Case 274	''システムコマンドを検出

				Select Case m.WParam.ToInt32

					Case 61536	'閉じる

						' Captured before MyBase.WndProc runs, so it holds the state from before
						' the minimize or close takes effect.
						strPrevWinState = Me.WindowState.ToString
						' Only a system close command sets this flag. FormClosing then hides to
						' the tray for this path, while other closes still end the program.
						intCloseBtnFlag = 1

					Case 61472	'最小化

						strPrevWinState = Me.WindowState.ToString

					Case 61488	'最大化

				End Select

			Case 16		''閉じる要求を検出

		End Select

		' Every message, including the recorded ones, must still reach the base handler, or the
		' window would not close, minimize or maximize.
		MyBase.WndProc(m)

	End Sub

#End Region

#Region "WebBrowser関連"

	'■WebBrowserの割り込み
	Private Sub WebBrowser_NewWindow2(ByVal sender As Object, ByVal e As WebBrowserNewWindow2EventArgs)

		' The new tab's index picks which of wb0 to wb9 receives the pop-up. A value outside 0 to
		' 9 matches no case, so no browser is handed back.
		Select Case fncNewTab("")

			Case 0
				' Handing back the tab's browser object makes the pop-up load in that tab.
				' RegisterAsBrowser lets it act as the target of a new window.
				e.ppDisp = wb0.Application
				wb0.RegisterAsBrowser = True
			Case 1
				e.ppDisp = wb1.Application
				wb1.RegisterAsBrowser = True
			Case 2
				e.ppDisp = wb2.Application
				wb2.RegisterAsBrowser = True
			Case 3
				e.ppDisp = wb3.Application
				wb3.RegisterAsBrowser = True
			Case 4
				e.ppDisp = wb4.Application
				wb4.RegisterAsBrowser = True
			Case 5
				e.ppDisp = wb5.Application
				wb5.RegisterAsBrowser = True
			Case 6
				e.ppDisp = wb6.Application
				wb6.RegisterAsBrowser = True
			Case 7
				e.ppDisp = wb7.Application
				wb7.RegisterAsBrowser = True
			Case 8
				e.ppDisp = wb8.Application
				wb8.RegisterAsBrowser = True
			Case 9
				e.ppDisp = wb9.Application
				wb9.RegisterAsBrowser = True
		End Select

	End Sub

#End Region

	Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

		'タスクトレイ時の閉じられる動作(閉じる処理自体はキャンセル)
		If htConfig("Task_Tray") = 1 And intCloseBtnFlag = 1 Then
			' Cancelling keeps the form and its open tabs alive while it is hidden.
			e.Cancel = True
			Me.Visible = False
			' Cleared so that a later close from any other path is not turned into a hide.
			intCloseBtnFlag = 0
		End If

	End Sub

	Private Sub FormMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' This runs only when closing was not cancelled. The quit routine is passed Nothing for
		' both arguments.
		tsmenuQuit_Click(Nothing, Nothing)
	End Sub

End Class
