' Holds shared WheelTag, data and message-box objects, and starts the main form with visual
' styles.
Imports System.Data
Imports Utils.MessageBoxExLib
Module modPublic


    Public wt As New WheelTag
    Public dt As DataTable
    Public ds As DataSet
	Public CustomMsgBox As New MessageBoxExManager
	Public dv As DataView

	Public Sub Main()
		Application.EnableVisualStyles()
		Application.Run(frmMain)
	End Sub

End Module
