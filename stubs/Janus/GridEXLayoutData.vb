' Stand-in for the Janus GridEX control library: reads and writes the GridEXLayoutData XML that the
' designers hold in LayoutString and that SaveLayoutFile / LoadLayoutFile keep in layout files.

Namespace Janus.Windows.GridEX

    Friend Module GridEXLayoutData

        ''' <summary>The table described by a layout: ColumnN is column N of the collection; ColIndex
        ''' and TargetColIndex refer to that N.</summary>
        Friend Function ReadTable(ByVal layoutString As String) As GridEXTable
            Dim table As New GridEXTable
            If layoutString Is Nothing OrElse layoutString.Trim = "" Then Return table
            Dim doc As New XmlDocument
            doc.LoadXml(layoutString)
            Dim root As XmlNode = doc.SelectSingleNode("/GridEXLayoutData/RootTable")
            If root Is Nothing Then Return table

            Dim byIndex As New SortedList(Of Integer, GridEXColumn)
            For Each n As XmlNode In root.SelectNodes("Columns/*")
                Dim c As New GridEXColumn
                Dim id As String = ""
                If n.Attributes("ID") IsNot Nothing Then id = n.Attributes("ID").Value
                c.Key = ChildText(n, "Key", id)
                c.DataMember = ChildText(n, "DataMember", c.Key)
                c.Caption = ChildText(n, "Caption", c.Key)
                c.Position = CInt(ChildText(n, "Position", CStr(byIndex.Count)))
                c.Width = CInt(ChildText(n, "Width", "100"))
                c.Visible = CBool(ChildText(n, "Visible", "True"))
                c.ShowInFieldChooser = CBool(ChildText(n, "ShowInFieldChooser", "True"))
                c.FormatString = ChildText(n, "FormatString", "")
                c.HeaderAlignment = ChildText(n, "HeaderAlignment", "")
                c.TextAlignment = ChildText(n, "TextAlignment", "")
                c.EditType = ChildText(n, "EditType", "")
                c.ColumnType = ChildText(n, "ColumnType", "")
                byIndex.Add(CInt(n.Name.Substring("Column".Length)), c)
            Next
            For Each c As GridEXColumn In byIndex.Values
                table.Columns.Add(c)
            Next

            For Each n As XmlNode In root.SelectNodes("FormatConditions/*")
                Dim fc As New GridEXFormatCondition
                fc.ColIndex = CInt(ChildText(n, "ColIndex", ChildText(n, "FilterCondition/ColumnIndex", "0")))
                fc.TargetColIndex = CInt(ChildText(n, "TargetColIndex", CStr(fc.ColIndex)))
                fc.ConditionOperator = CType([Enum].Parse(GetType(ConditionOperator), ChildText(n, "ConditionOperator", ChildText(n, "FilterCondition/ConditionOperator", "Equal"))), ConditionOperator)
                fc.Value1 = ChildText(n, "Value1", ChildText(n, "FilterCondition/Value1", ""))
                fc.ForeColor = ChildText(n, "FormatStyle/ForeColor", "")
                table.FormatConditions.Add(fc)
            Next

            For Each n As XmlNode In root.SelectNodes("SortKeys/*")
                Dim sk As New GridEXSortKey
                sk.ColIndex = CInt(ChildText(n, "ColIndex", "0"))
                sk.Descending = ChildText(n, "SortOrder", "Ascending") = "Descending"
                table.SortKeys.Add(sk)
            Next
            Return table
        End Function

        Private Function ChildText(ByVal n As XmlNode, ByVal path As String, ByVal defaultText As String) As String
            Dim child As XmlNode = n.SelectSingleNode(path)
            If child Is Nothing Then Return defaultText
            Return child.InnerText
        End Function

        ''' <summary>Writes the table in the same XML that ReadTable reads.</summary>
        Friend Sub WriteTable(ByVal table As GridEXTable, ByVal stream As System.IO.Stream)
            ' This stub writes only the columns, their format conditions and sort keys, with a
            ' handful of column properties, while a layout saved by the GridEX library also holds
            ' the table's other settings, such as its groups and styles.
            Dim settings As New XmlWriterSettings
            settings.Encoding = New System.Text.UTF8Encoding(False)
            settings.OmitXmlDeclaration = True
            Using w As XmlWriter = XmlWriter.Create(stream, settings)
                w.WriteStartElement("GridEXLayoutData")
                w.WriteStartElement("RootTable")
                w.WriteStartElement("Columns")
                w.WriteAttributeString("Collection", "true")
                For i As Integer = 0 To table.Columns.Count - 1
                    Dim c As GridEXColumn = table.Columns(i)
                    w.WriteStartElement("Column" & i)
                    w.WriteAttributeString("ID", c.Key)
                    w.WriteElementString("Caption", c.Caption)
                    w.WriteElementString("DataMember", c.DataMember)
                    If c.FormatString <> "" Then w.WriteElementString("FormatString", c.FormatString)
                    If c.HeaderAlignment <> "" Then w.WriteElementString("HeaderAlignment", c.HeaderAlignment)
                    If c.EditType <> "" Then w.WriteElementString("EditType", c.EditType)
                    If c.ColumnType <> "" Then w.WriteElementString("ColumnType", c.ColumnType)
                    w.WriteElementString("Key", c.Key)
                    w.WriteElementString("Position", CStr(c.Position))
                    If Not c.ShowInFieldChooser Then w.WriteElementString("ShowInFieldChooser", "False")
                    If c.TextAlignment <> "" Then w.WriteElementString("TextAlignment", c.TextAlignment)
                    If Not c.Visible Then w.WriteElementString("Visible", "False")
                    w.WriteElementString("Width", CStr(c.Width))
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                If table.FormatConditions.Count > 0 Then
                    w.WriteStartElement("FormatConditions")
                    w.WriteAttributeString("Collection", "true")
                    For i As Integer = 0 To table.FormatConditions.Count - 1
                        Dim fc As GridEXFormatCondition = table.FormatConditions(i)
                        w.WriteStartElement("Condition" & i)
                        w.WriteAttributeString("ID", "FormatCondition" & (i + 1))
                        w.WriteElementString("ColIndex", CStr(fc.ColIndex))
                        w.WriteElementString("ConditionOperator", fc.ConditionOperator.ToString)
                        w.WriteStartElement("FormatStyle")
                        w.WriteElementString("ForeColor", fc.ForeColor)
                        w.WriteEndElement()
                        w.WriteElementString("TargetColIndex", CStr(fc.TargetColIndex))
                        w.WriteElementString("Value1", fc.Value1)
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                End If
                If table.SortKeys.Count > 0 Then
                    w.WriteStartElement("SortKeys")
                    w.WriteAttributeString("Collection", "true")
                    For i As Integer = 0 To table.SortKeys.Count - 1
                        w.WriteStartElement("SortKey" & i)
                        w.WriteAttributeString("ID", "SortKey" & i)
                        w.WriteElementString("ColIndex", CStr(table.SortKeys(i).ColIndex))
                        w.WriteElementString("SortOrder", If(table.SortKeys(i).Descending, "Descending", "Ascending"))
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                End If
                w.WriteEndElement()
                w.WriteEndElement()
            End Using
        End Sub

    End Module

End Namespace
