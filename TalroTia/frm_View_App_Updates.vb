' Lists the update notes stored as XML files in the "1032" folder under the startup path, newest
' first, in ListBox1. The load handler turns each file name into a date-time text, sorts on it,
' and adds each file's notes under a header line. Print writes the list to tmp.txt and opens it
' with Process.Start. Closing the form deletes tmp.txt.
Imports System.IO
Imports System.Xml

Public Class frm_View_App_Updates

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub frm_View_App_Updates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
		Dim Tmp_Txt As String = ""
		Dim dir As DirectoryInfo = New DirectoryInfo(Application.StartupPath & "\1032\")
		Dim fileCount As Integer = 0
		Dim SortedArray(,), tmpHoldArray(1, 0), selectedItems() As String
		Dim MyFile As FileInfo
		Try
			' The array has one slot for every XML file, including Company_News.xml. That file is
			' skipped, so its slot is left as Nothing.
			ReDim SortedArray(1, dir.GetFiles("*.xml").GetUpperBound(0))
			i = 1
			For Each MyFile In dir.GetFiles("*.xml")
				If MyFile.Name <> "Company_News.xml" Then
					' Two underscores become two spaces, one becomes "/", and "@" becomes ":".
					' This turns the name into text that Convert.ToDateTime parses.
					SortedArray(0, fileCount) = MyFile.Name.Replace(MyFile.Extension, "").Replace("__", "  ").Replace("_", "/").Replace("@", ":")
					SortedArray(1, fileCount) = MyFile.FullName
					fileCount += 1
				End If
			Next
			'Loop to sort array
			Dim continueLoop As Boolean = True
			' Bubble sort in descending date order, swapping the name and the full path together.
			' It repeats until a pass makes no swap.
			Do While continueLoop = True
				continueLoop = False
				For fileCount = 1 To SortedArray.GetUpperBound(1)
					If Convert.ToDateTime(SortedArray(0, fileCount - 1)) < Convert.ToDateTime(SortedArray(0, fileCount)) Then
						tmpHoldArray(0, 0) = SortedArray(0, fileCount - 1)
						tmpHoldArray(1, 0) = SortedArray(1, fileCount - 1)
						SortedArray(0, fileCount - 1) = SortedArray(0, fileCount)
						SortedArray(1, fileCount - 1) = SortedArray(1, fileCount)
						SortedArray(0, fileCount) = tmpHoldArray(0, 0)
						SortedArray(1, fileCount) = tmpHoldArray(1, 0)
						continueLoop = True
					End If
				Next
			Loop
			'end loop
			Dim T_doc As XmlDocument
			Dim xmlnode As XmlNodeList
			' Only files whose first /update/infos node has a name attribute containing "UPDATE
			' INFORMATION" are shown. The first child's text is split on line breaks, one list
			' item per line, and a blank item follows each file.
			For fileCount = 0 To SortedArray.GetUpperBound(1)
				T_doc = New XmlDocument
				T_doc.Load(SortedArray(1, fileCount))
				xmlnode = T_doc.SelectNodes("/update/infos")
				If Not xmlnode(0).Attributes.GetNamedItem("name") Is Nothing Then
					If InStr(xmlnode(0).Attributes.GetNamedItem("name").Value, "UPDATE INFORMATION") > 0 Then
						Tmp_Txt = xmlnode(0).ChildNodes.Item(0).InnerText
						ListBox1.Items.Add("------ Αναβάθμιση στις : " + SortedArray(0, fileCount) + " ------")
						selectedItems = Split(Tmp_Txt, vbNewLine)
						For i = 0 To selectedItems.GetUpperBound(0)
							ListBox1.Items.Add(selectedItems(i))
						Next
						ListBox1.Items.Add("")
					End If
				End If
			Next
		Catch ex As Exception
		End Try
	End Sub

	Private Sub ubt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_OK.Click
		Me.Close()
	End Sub

	Private Sub ubt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Print.Click
		Dim sw As StreamWriter, i As Integer
		Try
			' The list is written one item per line. Process.Start then opens the text file with
			' its default program.
			sw = New StreamWriter(Application.StartupPath & "\tmp.txt")
			For i = 0 To ListBox1.Items.Count - 1
				sw.WriteLine(ListBox1.Items(i))
			Next
			sw.Close()
			Process.Start(Application.StartupPath & "\tmp.txt")
		Catch ex As Exception
			MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την διαδικασία εκτύπωσης." & vbNewLine & _
			   "[" & ex.Message & "]", "Εκτύπωση...")
		End Try
	End Sub

	Private Sub frm_View_App_Updates_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' The temporary print file lives only while the form is open.
		If File.Exists(Application.StartupPath & "\tmp.txt") Then File.Delete(Application.StartupPath & "\tmp.txt")
	End Sub
	
End Class
