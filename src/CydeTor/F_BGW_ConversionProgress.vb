Namespace CydeTor
Public Class F_BGW_ConversionProgress
#Region "SUB the 'Background_DoWork' event handler on the BackgroundWorker1.DoWork event."
	''' <summary>
	''' Do the main work here
	''' </summary>
	''' <param name="sender">The object which fired the event (Background Worker)</param>
	''' <param name="e">The arguments accompanying the event. Including the work to do</param>
	Private Sub bgw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
		Dim iLoop As Integer = 0
		Dim objTopic As Mindjet.MindManager.Interop.Topic = Nothing
		Dim HL_Count As Integer = 0
		Dim mmDoc As Mindjet.MindManager.Interop.Document
		mmDoc = Connect.o_OsaMm.ActiveDocument
		Dim tSelectionTopics As Mindjet.MindManager.Interop.Selection = mmDoc.Selection
		' An empty selection cancels without touching any topic.
		If tSelectionTopics.Count > 0 Then
			For Each objTopic In tSelectionTopics
				If objTopic.Hyperlinks.Count > 0 Then
					For Each hlink As Mindjet.MindManager.Interop.Hyperlink In objTopic.Hyperlinks
						With hlink
							If M_Conversion.FileTypeIncluded(.Address) = False Then
								' Each link is counted on its own file type.
								HL_Count = HL_Count + 1
							End If
						End With
					Next
				End If
			Next
			' With no qualifying links, Maximum is 0 and no increments follow.
			BackgroundWorker1.ReportProgress(0, HL_Count)
			For Each objTopic In tSelectionTopics
				' Closing the form stops the work before the next topic is changed.
				If BackgroundWorker1.CancellationPending Then
					e.Cancel = True
					Exit Sub
				End If
				If objTopic.Hyperlinks.Count > 0 Then
					'Clear any existing attachments
					If objTopic.Attachments.Count > 0 Then
						For iLoop = 1 To objTopic.Attachments.Count
							' Always remove index 1, because the remaining attachments shift down
							' after each removal; the loop bound is read once, so every attachment
							' is removed.
							objTopic.Attachments.Remove(1)
						Next
					End If
					BackgroundWorker1.ReportProgress(0, "Processing: " & objTopic.Text)
					For Each hlink As Mindjet.MindManager.Interop.Hyperlink In objTopic.Hyperlinks
						With hlink
							' This uses the same link-level test as the counting loop, so
							' increments here match the Maximum set above.
							If M_Conversion.FileTypeIncluded(.Address) = False Then
								'CREATE A VARIABLE FOR THE fileUrl
								fileUrl = hlink.Address
								Try
									' The server type flag picks the download routine; both must
									' leave the file at filePath for the shared Add below.
									' A failed download reaches the Catch below.
									If bool_ServerIsOffice365 = True Then
										DownloadFile(fileUrl)
									ElseIf bool_ServerIsOffice365 = False Then
										DownloadOnPremiseFile(fileUrl)
									End If
									'ADDING THE FILE TO ATTACHMENTS IS THE SAME FOR BOTH ON PREM AND OFFICE365.
									objTopic.Attachments.Add(filePath)
									BackgroundWorker1.ReportProgress(0)
								Catch ex As Exception
									MsgBox("There was a problem connecting to the SharePoint server!" & vbNewLine & "Please check the Topics in the selection belong to the correct SharePoint server type (On-premise/Office 365) and try again.", vbSystemModal, "SharePoint Accelerator Connection Error!")
									e.Cancel = True
									Exit Sub
								End Try
							End If
						End With


					Next

				End If

			Next
		Else
			e.Cancel = True
			Exit Sub
		End If
	End Sub
#End Region

#Region "SUB the 'AsyncCompletedEventHandler' event handler on the BackgroundWorker1.RunWorkerCompleted event."
	''' <summary>
	''' When the worker completes its thread, the following subroutine will fire. The 'e' paramter contains a value to see if the worker had an exception
	''' </summary>
	''' <param name="sender">The object which fired the event (Background Worker)</param>
	''' <param name="e">The arguments accompanying the event.</param>
	Private Sub bgw_Completed(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
		If e.Cancelled OrElse e.Error IsNot Nothing Then
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Else
			Me.DialogResult = Windows.Forms.DialogResult.OK
		End If
	End Sub
#End Region

#Region "SUB the 'ProgressChanged' event handler on the BackgroundWorker1.ProgressChanged event."
	''' <summary>
	''' Shows the worker's progress on the form's own thread: a count starts the bar with that maximum, a text goes to
	''' the label, and no state moves the bar on by one.
	''' </summary>
	''' <param name="sender">The object which fired the event (Background Worker)</param>
	''' <param name="e">The arguments accompanying the event.</param>
	Private Sub bgw_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
		If TypeOf e.UserState Is Integer Then
			ProgressBarAdv1.Value = 0
			ProgressBarAdv1.Maximum = CInt(e.UserState)
		ElseIf TypeOf e.UserState Is String Then
			Label1.Text = CStr(e.UserState)
		Else
			ProgressBarAdv1.Increment()
		End If
	End Sub
#End Region

#Region "SUB Run when the form is closed"
	''' <summary>
	''' When the user clicks the 'x' to close the form, we need to cancel the backgroundwork
	''' </summary>
	''' <param name="sender">The object which fired the event (the form)</param>
	''' <param name="e">The arguments accompanying the event.</param>
	Private Sub F_BGW_ConversionProgress_FormClosing(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.FormClosing
		If BackgroundWorker1.WorkerSupportsCancellation = True Then
			' Cancel the asynchronous operation.
			BackgroundWorker1.CancelAsync()
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
		End If
	End Sub
#End Region

#Region "PERFORMS work if the background worker is not busy or if it can handle more tasks"
	''' <summary>
	''' Lets the worker be cancelled and report its progress.
	''' </summary>
	Public Sub New()

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		BackgroundWorker1.WorkerSupportsCancellation = True
		BackgroundWorker1.WorkerReportsProgress = True
	End Sub

	''' <summary>
	''' The worker starts once the form is shown, so its handle exists for the progress reports.
	''' </summary>
	Private Sub F_BGW_ConversionProgress_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		If BackgroundWorker1.IsBusy <> True Then
			' Start the asynchronous operation.
			BackgroundWorker1.RunWorkerAsync()
		End If
	End Sub

#End Region


	Private _myAnimator As FormAnimator = New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Down, FormAnimator.AnimationDirection.Up, 250)

	Private Sub btnProgress_Click(sender As System.Object, e As System.EventArgs) Handles btnProgress.Click
		' While the button still reads "Please Wait", a click cancels rather than accepts.
		If btnProgress.Text = "Please Wait" Then
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Else
			Me.DialogResult = Windows.Forms.DialogResult.OK
		End If
	End Sub
End Class
End Namespace
