' Downloads a file from an http URL to a local path on a BackgroundWorker while the dialog shows
' size, progress, speed and a bar, and closes itself when the transfer ends. Load checks the URL,
' creates the target folder and starts the worker. DoWork streams the response in 4096-byte chunks
' into a FileStream and sends every UI update back through Me.Invoke with the two delegates.
' Cancel only raises a flag that the loop checks before each chunk, and a cancelled download
' deletes its partial file. cFechas separately compares the remote Last-Modified time with the
' local file's creation time.
Option Compare Text

Imports System.Net
Imports System.IO
Imports System.ComponentModel

Public Class frmDescargaDoc
	Inherits belvovia.controles.frmBase

	''' <summary>
	''' Both fields must be set before Load runs, because Load builds a FileInfo from whereToSave
	''' and DoWork requests urlDonwload.
	''' </summary>
	Public Sub New(ByVal origenURL As String, ByVal destinoFile As String)
		Me.New()
		urlDonwload = origenURL
		whereToSave = destinoFile

	End Sub

	Public Sub New()
		MyBase.New(True)
		InitializeComponent()
	End Sub

#Region "Declaraciones"
	Private mifile As String
	Private whereToSave As String
	Private urlDonwload As String
#End Region

#Region "Metodos miembro"
	''' <summary>
	''' The worker thread may not touch controls directly, so it wraps these methods in delegates
	''' and passes them to Me.Invoke.
	''' </summary>
	Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)
	Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)

	Public Sub DownloadComplete(ByVal cancelled As Boolean)
		If cancelled Then
			lblMensaje.Text = "Cancelled"
			MessageBox.Show("Download aborted", "Aborted", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Me.Close()
		Else
			lblMensaje.Text = "Successfully downloaded"
			MessageBox.Show("Successfully downloaded!", "All OK", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Me.Close()
		End If
	End Sub

	''' <summary>
	''' Byte counts are shown in KB, rounded to two decimals: a length of 10240 shows as 10 KB. A
	''' speed of -1 means no measurement has been taken yet.
	''' </summary>
	Public Sub ChangeTexts(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
		lblDownload.Text = "Downloading: " & urlDonwload
		lblFileSize.Text = "File Size: " & Math.Round(length / 1024, 2) & " KB"
		lblMensaje.Text = "Downloaded " & Math.Round(position / 1024, 2) & " KB of " & Math.Round(length / 1024, 2) & "KB (" & percent & "%)"
		If speed = -1 Then
			lblSpeed.Text = "Speed: calculating..."
		Else
			lblSpeed.Text = "Speed: " & Math.Round(speed / 1024, 2) & " KB/s"
		End If
		miBarra.ActualizarBarra(percent, "")
	End Sub

#End Region

#Region "Eventos"

	Private Sub mainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		lblMensaje.Text = ""
		Dim infoReader As New FileInfo(whereToSave)
		mifile = infoReader.Name
		If Not System.IO.Directory.Exists(infoReader.DirectoryName) Then
			System.IO.Directory.CreateDirectory(infoReader.DirectoryName)
		End If
		If urlDonwload <> "" AndAlso urlDonwload.StartsWith("http://") Then
			lblSave.Text = "File Save :" & mifile
			BackgroundWorker1.RunWorkerAsync()
		Else
			MessageBox.Show("invalid URL for download", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End Sub

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		' CancelAsync only sets CancellationPending. If the worker is still running, the form is
		' closed later through DownloadComplete instead.
		BackgroundWorker1.CancelAsync()
		If Not BackgroundWorker1.IsBusy Then Me.Close()
	End Sub

	Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

		Dim response As System.Net.HttpWebResponse
		Dim bufferReadLen As Integer
		Try
			response = DirectCast(DirectCast(System.Net.WebRequest.Create(urlDonwload), System.Net.HttpWebRequest).GetResponse, System.Net.HttpWebResponse)
		Catch ex As Exception
			' When the request fails, the form closes through DownloadComplete(True) before any
			' local file is created.
			MessageBox.Show("An error occurred while downloading file. Possibe causes:" & vbCrLf & "1) File doesn't exist" & vbCrLf & "2) Remote server error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Dim d As New DownloadCompleteSafe(AddressOf DownloadComplete)
			'Invocamos al control
			Me.Invoke(d, True)
			Exit Sub
		End Try
		' ContentLength can be -1 when the server omits it, so the percentage below is computed
		' only for a positive length.
		Dim fileLength As Long = response.ContentLength
		miBarra.InicializarBarra(100)

		Dim d2 As New ChangeTextsSafe(AddressOf ChangeTexts)
		'Invocamos al control
		Me.Invoke(d2, fileLength, 0, 0, 0)

		Dim bufferWriteStream As New FileStream(whereToSave, FileMode.Create)
		Dim readStopWatch As New Stopwatch
		Dim speed As Double = -1
		Dim tmrCounter As Integer = 0
		Dim speedBytes As Long = 0

			Try
			While True
				If BackgroundWorker1.CancellationPending Then Exit While
				readStopWatch.Start()
				Dim outBuffer As Byte() = New Byte(4095) {}
				Dim readLen As Integer = response.GetResponseStream.Read(outBuffer, 0, 4096)
				bufferReadLen += readLen
			Dim position As Short = 0
			' Example: 2048 bytes read of an 8192-byte file gives 2048 * 100 / 8192 = 25 percent.
			If fileLength > 0 Then position = CShort(CDbl(bufferReadLen) * 100 / fileLength)

			'Invocamos al control
			Me.Invoke(d2, fileLength, bufferReadLen, position, speed)

			' Read returns 0 at the end of the stream. The progress update above runs first, so
			' the final totals are still shown.
			If readLen = 0 Then Exit While
				bufferWriteStream.Write(outBuffer, 0, readLen)
				readStopWatch.Stop()

				'Calculate speed every 5 read calls
				tmrCounter += 1
				speedBytes += readLen
				If tmrCounter >= 5 AndAlso readStopWatch.ElapsedMilliseconds > 0 Then
					' Uses the bytes actually read since the last reset. Example: 20480 bytes in
					' 400 ms gives 20480 / 0.4 = 51200 B/s, shown as 50 KB/s.
					speed = speedBytes / (readStopWatch.ElapsedMilliseconds / 1000)
					' Resetting the stopwatch and the counters means each speed value covers only
					' the latest five reads.
					readStopWatch.Reset()
					tmrCounter = 0
					speedBytes = 0
				End If

			End While
			Finally
			' These closes run even if Read or Write throws. The exception then reaches
			' RunWorkerCompleted through e.Error.
			response.GetResponseStream.Close()
			response.Close()
			bufferWriteStream.Close()
			End Try

			If BackgroundWorker1.CancellationPending Then
				' A cancelled download leaves no partial file behind.
				File.Delete(whereToSave)
				Dim d4 As New DownloadCompleteSafe(AddressOf DownloadComplete)
				'Invocamos al control
				Me.Invoke(d4, True)
				Exit Sub
			Else
				Dim d5 As New DownloadCompleteSafe(AddressOf DownloadComplete)
				'Invocamos al control
				Me.Invoke(d5, False)
				Exit Sub
			End If
		End Sub

	Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
		' Only failures are handled here. Successful and cancelled runs have already closed the
		' form through DownloadComplete.
		If e.Error IsNot Nothing Then
			lblMensaje.Text = "Error"
			MessageBox.Show("An error occurred while downloading file." & vbCrLf & e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Me.Close()
		End If
	End Sub

	''' <summary>
	''' Returns True when the local file's creation time is not later than the server's
	''' Last-Modified time, and False in every other case, including a failed request.
	''' </summary>
	Public Function cFechas() As Boolean
		Try
			Dim d As DateTime
			Using resp As System.Net.HttpWebResponse = DirectCast(DirectCast(System.Net.WebRequest.Create(urlDonwload), System.Net.HttpWebRequest).GetResponse, System.Net.HttpWebResponse)
				d = resp.LastModified
			End Using
			Dim infoReader As New FileInfo(whereToSave)
			If infoReader.CreationTime > d Then
				Return False
			Else
				Return True
			End If
		Catch ex As Exception
			Return False
		End Try
	End Function
#End Region

End Class
