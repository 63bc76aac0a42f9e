Namespace CydeTor
Public Class F_BGW_ConversionProgress
#Region "SUB the 'Background_DoWork' event handler on the BackgroundWorker1.DoWork event."
	''' <summary>
	''' Do the main work here
	''' </summary>
	''' <param name="sender">The object which fired the event (Background Worker)</param>
	''' <param name="e">The arguments accompanying the event. Including the work to do</param>
	Private Sub bgw_DoWOrk(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
		Dim iLoop As Integer = 0
		Dim objTopic As Mindjet.MindManager.Interop.Topic = Nothing
		Dim HL_Count As Integer = 0
		Dim mmDoc As Mindjet.MindManager.Interop.Document
		mmDoc = Connect.o_OsaMm.ActiveDocument
		objTopic = mmDoc.Selection.PrimaryTopic
		Dim tSelectionTopics As Mindjet.MindManager.Interop.Selection = mmDoc.Selection
		' An empty selection cancels without touching any topic.
		If tSelectionTopics.Count > 0 Then
			For Each objTopic In tSelectionTopics
				If objTopic.Hyperlinks.Count > 0 Then
					With objTopic.Hyperlink
						If M_Conversion.FileTypeIncluded(.Address) = False Then
							' The filter tests the topic's Hyperlink address, not each link, so
							' all of a topic's links are counted or skipped together.
							HL_Count = HL_Count + objTopic.Hyperlinks.Count
						End If
					End With
				End If
			Next
			ProgressBarAdv1.Value = 0
			' With no qualifying links, Maximum is 0 and no increments follow.
			ProgressBarAdv1.Maximum = HL_Count
			For Each objTopic In tSelectionTopics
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
					Label1.Text = "Processing: " & objTopic.Text
					For Each hlink As Mindjet.MindManager.Interop.Hyperlink In objTopic.Hyperlinks
						With objTopic.Hyperlink
							' This uses the same topic-level test as the counting loop, so
							' increments here match the Maximum set above.
							If M_Conversion.FileTypeIncluded(.Address) = False Then
								'CREATE A VARIABLE FOR THE fileUrl
								fileUrl = hlink.Address
								Try
									' The server type flag picks the download routine; both must
									' leave the file at filePath for the shared Add below.
									If bool_ServerIsOffice365 = True Then
										Try
											' Download errors are swallowed here and below, so the
											' outer Catch is reached from Attachments.Add or
											' Increment rather than from a failed download.
											DownloadFile(fileUrl)

										Catch ex_Office365 As Exception
										End Try
									ElseIf bool_ServerIsOffice365 = False Then
										Try
											DownloadOnPremiseFile(fileUrl)
										Catch ex_OnPremise As Exception

										End Try
									End If
									'ADDING THE FILE TO ATTACHMENTS IS THE SAME FOR BOTH ON PREM AND OFFICE365.
									objTopic.Attachments.Add(filePath)
									ProgressBarAdv1.Increment()
								Catch ex As Exception
									If MsgBox("There was a problem connecting to the SharePoint server!" & vbNewLine & "Please check the Topics in the selection belong to the correct SharePoint server type (On-premise/Office 365) and try again.", vbSystemModal, "SharePoint Accelerator Connection Error!") = vbOK Then
									End If
									Me.DialogResult = Windows.Forms.DialogResult.Cancel
									Exit Sub
								End Try
							End If
						End With


					Next

				End If

			Next
		Else
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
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
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
#End Region

#Region "SUB Run when the form is closed"
	''' <summary>
	''' When the user clicks the 'x' to close the form, we need to cancel the backgroundwork
	''' </summary>
	''' <param name="sender">The object which fired the event (Cancel button)</param>
	''' <param name="e">The arguments accompanying the event.</param>
	Private Sub cancelAsyncButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.FormClosing
		If BackgroundWorker1.WorkerSupportsCancellation = True Then
			' Cancel the asynchronous operation.
			BackgroundWorker1.CancelAsync()
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
		End If
	End Sub
#End Region

#Region "PERFORMS work if the background worker is not busy or if it can handle more tasks"
	''' <summary>
	''' Repeate the background work, assuming the form has not yet been shutdown.
	''' </summary>
	Public Sub New()

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		BackgroundWorker1.WorkerSupportsCancellation = True
		' The worker starts in the constructor, so DoWork can begin before the form is shown.
		If BackgroundWorker1.IsBusy <> True Then
			' Start the asynchronous operation.
			BackgroundWorker1.RunWorkerAsync()
		End If
	End Sub

#End Region


	Private _myAnimator As FormAnimator = New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Down, FormAnimator.AnimationDirection.Up, 250)

	Private Sub ButtonAdv1_Click(sender As System.Object, e As System.EventArgs) Handles btnProgress.Click
		' While the button still reads "Please Wait", a click cancels rather than accepts.
		If btnProgress.Text = "Please Wait" Then
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Else
			Me.DialogResult = Windows.Forms.DialogResult.OK
		End If
	End Sub
End Class
End Namespace
