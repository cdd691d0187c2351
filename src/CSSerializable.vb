' Converts a ComplexShape and its list of CShape paths into an XML document, and rebuilds one from
' an XML file. GetXMLDoc writes a root element with three children in a fixed order: Meta, Canvas,
' then ShapeObjects, where each PathObject holds one Points element. GetComplexShape reads that
' layout by position rather than by element name, so the order the writer uses is what the reader
' depends on. Either direction reports a caught exception through DE and hands back Nothing
' instead of rethrowing.
Imports System.Xml
''' <summary>
''' Serialize and DeSerialize a ComplexShape
''' </summary>
Friend Class CSSerializable

    ''' <summary>
    ''' Both functions send caught exceptions here, so the user sees a critical message box and the
    ''' caller only sees a Nothing result.
    ''' </summary>
    Private Sub DE(ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Serialize a ComplexShape to XML
    ''' </summary>
    ''' <param name="cp">ComplexShape to persist</param>
    ''' <returns>XMLDocument</returns>
    Function GetXMLDoc(ByVal cp As ComplexShape) As XmlDocument
        Dim _BRet As XmlDocument
        Try
            Dim xmlDoc As New XmlDocument
            Dim xmlDeclaration As XmlDeclaration
            xmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
            xmlDoc.AppendChild(xmlDeclaration)

            Dim xmlRoot As XmlElement
            Dim xmlNode As XmlNode
            Dim xmlAttr As XmlAttribute

            'Create Object root
            xmlRoot = xmlDoc.CreateElement("CustomShapeObject")

            'Create Meta Data 
            xmlNode = xmlDoc.CreateElement("Meta")
            xmlAttr = xmlDoc.CreateAttribute("Name")
            xmlAttr.Value = cp.Name
            Dim DateCreated As XmlAttribute = xmlDoc.CreateAttribute("DateCreated")
            ' A creation date that formats as 1901-01-01 under the current culture's short date
            ' pattern is treated as unset and replaced by the current time; any other date is
            ' written as it is.
            DateCreated.Value = IIf(FormatDateTime(cp.DateCreated, vbShortDate) <> "1901-01-01", cp.DateCreated, DateTime.Now)
            Dim TemplateVersion As XmlAttribute = xmlDoc.CreateAttribute("TemplateVersion")
            TemplateVersion.Value = cp.TemplateVersion
            xmlNode.Attributes.Append(xmlAttr)
            xmlNode.Attributes.Append(DateCreated)
            xmlNode.Attributes.Append(TemplateVersion)
            xmlRoot.AppendChild(xmlNode)
            xmlNode = Nothing

            'Create canvas size
            xmlNode = xmlDoc.CreateElement("Canvas")
            xmlAttr = xmlDoc.CreateAttribute("Size")
            ' Size.ToString produces text such as "{Width=640, Height=480}", and GetComplexShape
            ' parses exactly that shape back by splitting on commas and equals signs.
            xmlAttr.Value = cp.Size.ToString
            xmlNode.Attributes.Append(xmlAttr)

            xmlRoot.AppendChild(xmlNode)
            xmlNode = Nothing

            xmlNode = xmlDoc.CreateElement("ShapeObjects")
            xmlAttr = xmlDoc.CreateAttribute("Count")
            xmlAttr.Value = cp.CShapes.Count
            xmlNode.Attributes.Append(xmlAttr)

            For i As Integer = 0 To cp.CShapes.Count - 1
                Dim pathObj As XmlNode
                pathObj = xmlDoc.CreateElement("PathObject")
                Dim _CShape As CShape = cp.CShapes(i)

                Dim BorderSize As XmlAttribute = xmlDoc.CreateAttribute("BorderSize")
                BorderSize.Value = _CShape.BorderSize
                Dim Border As XmlAttribute = xmlDoc.CreateAttribute("Borders")
                Border.Value = _CShape.Border
                Dim BorderColor As XmlAttribute = xmlDoc.CreateAttribute("BorderColor")
                ' Colors are stored as signed 32-bit ARGB integers; for example, opaque red is
                ' written as -65536 and is restored with Color.FromArgb when read.
                BorderColor.Value = _CShape.BorderColor.ToArgb
                Dim Fill As XmlAttribute = xmlDoc.CreateAttribute("Fill")
                Fill.Value = _CShape.Fill
                Dim FillColor As XmlAttribute = xmlDoc.CreateAttribute("FillColor")
                FillColor.Value = _CShape.FillColor.ToArgb
                Dim HasGradient As XmlAttribute = xmlDoc.CreateAttribute("HasGradient")
                HasGradient.Value = _CShape.HasGradient
                Dim Grad2Color As XmlAttribute = xmlDoc.CreateAttribute("Grad2Color")
                Grad2Color.Value = _CShape.Grad2Color.ToArgb
                Dim GradDirection As XmlAttribute = xmlDoc.CreateAttribute("GradDirection")
                GradDirection.Value = _CShape.GradDirection
                Dim Name As XmlAttribute = xmlDoc.CreateAttribute("Name")
                Name.Value = _CShape.Name

                ' The append order differs from the creation order above, which is harmless
                ' because the reader matches attributes by name.
                pathObj.Attributes.Append(Border)
                pathObj.Attributes.Append(BorderSize)
                pathObj.Attributes.Append(BorderColor)
                pathObj.Attributes.Append(Fill)
                pathObj.Attributes.Append(FillColor)
                pathObj.Attributes.Append(HasGradient)
                pathObj.Attributes.Append(Grad2Color)
                pathObj.Attributes.Append(GradDirection)
                pathObj.Attributes.Append(Name)

                Dim myXmlNode As XmlNode
                myXmlNode = xmlDoc.CreateElement("Points")
                xmlAttr = xmlDoc.CreateAttribute("Count")
                xmlAttr.Value = _CShape.Points.Count
                myXmlNode.Attributes.Append(xmlAttr)


                ' Points are written in list order, and the reader adds them back in document
                ' order, so the path's vertex order survives a round trip.
                For P As Integer = 0 To _CShape.Points.Count - 1
                    Dim _pt As XmlNode = xmlDoc.CreateElement("Point")
                    Dim XVal As XmlAttribute = xmlDoc.CreateAttribute("X")
                    Dim YVal As XmlAttribute = xmlDoc.CreateAttribute("Y")
                    XVal.Value = _CShape.Points(P).X
                    YVal.Value = _CShape.Points(P).Y
                    _pt.Attributes.Append(XVal)
                    _pt.Attributes.Append(YVal)
                    myXmlNode.AppendChild(_pt)
                Next
                pathObj.AppendChild(myXmlNode)

                xmlNode.AppendChild(pathObj)

            Next

            xmlRoot.AppendChild(xmlNode)
            ' The root is appended after the declaration, making the declaration the first
            ' top-level node and CustomShapeObject the second, which is the position
            ' GetComplexShape expects.
            xmlDoc.AppendChild(xmlRoot)

            _BRet = xmlDoc
        Catch ex As Exception
            DE(ex)
            _BRet = Nothing
        End Try

        Return _BRet
    End Function

    ''' <summary>
    ''' DeSerialize a ComplexShape from File
    ''' </summary>
    Function GetComplexShape(ByVal fname As String) As ComplexShape
        Dim _BRet As ComplexShape

        Try
            Dim xDoc As New XmlDocument
            ' With no resolver, Load does not fetch DTDs or external entities referenced by the
            ' file.
            xDoc.XmlResolver = Nothing
            xDoc.Load(fname)

            'NOTE: The FirstChild is the XML Def
            Dim MetaData As XmlNode = xDoc.FirstChild.NextSibling.FirstChild
            Dim CanvasData As XmlNode = MetaData.NextSibling
            Dim ShapeData As XmlNode = CanvasData.NextSibling
            Dim _cp As New ComplexShape

            For Each attr As XmlAttribute In CanvasData.Attributes
                Dim name = attr.Name
                Select Case name
                    Case "Size"
                        Dim temp = attr.Value.Split(",")
                        ' Tracing "{Width=640, Height=480}": splitting on "," gives "{Width=640"
                        ' and " Height=480}"; splitting each on "=" yields "640" and "480}", the
                        ' latter trimmed of "}", and both strings are converted implicitly to
                        ' integers for the Size.
                        _cp.Size = New Size(temp(0).Split("=")(1).Trim(), temp(1).Split("=")(1).Trim("}"))
                End Select
            Next


            For Each attr As XmlAttribute In MetaData.Attributes
                Dim aname = attr.Name
                Select Case aname
                    Case "Name"
                        _cp.Name = attr.Value
                    Case "DateCreated"
                        ' The attribute text is converted implicitly to a date, using the current
                        ' culture.
                        _cp.DateCreated = attr.Value
                    Case "TemplateVersion"
                        ' The file's version is compared with the value a new ComplexShape starts
                        ' with; answering No leaves through Exit Function with Nothing, discarding
                        ' the Canvas size already read.
                        If _cp.TemplateVersion <> attr.Value Then
                            Dim msgresult = MsgBox("There is a template mismatch, do you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                            If msgresult = MsgBoxResult.No Then
                                _BRet = Nothing
                                Exit Function
                            End If
                        End If
                End Select
            Next


            ' Every child of ShapeObjects is treated as a shape whatever its element name, and the
            ' Count attributes written earlier are not consulted.
            For Each cshape As XmlNode In ShapeData.ChildNodes
                Dim _sh As New CShape

                For Each attr As XmlAttribute In cshape.Attributes
                    Dim aname = attr.Name
                    Select Case aname
                        Case "Borders"
                            _sh.Border = attr.Value
                        Case "BorderSize"
                            _sh.BorderSize = attr.Value
                        Case "BorderColor"
                            ' The stored ARGB text is converted implicitly to an integer before
                            ' Color.FromArgb.
                            _sh.BorderColor = Color.FromArgb(attr.Value)
                        Case "Fill"
                            _sh.Fill = attr.Value
                        Case "FillColor"
                            _sh.FillColor = Color.FromArgb(attr.Value)
                        Case "Name"
                            _sh.Name = attr.Value
                        Case "HasGradient"
                            _sh.HasGradient = attr.Value
                        Case "GradDirection"
                            _sh.GradDirection = attr.Value
                        Case "Grad2Color"
                            _sh.Grad2Color = Color.FromArgb(attr.Value)
                    End Select
                Next

                ' The shape's first child is taken to be its Points element.
                For Each point As XmlNode In cshape.FirstChild.ChildNodes
                    ' A new Point starts at (0, 0), so a missing X or Y attribute leaves that
                    ' coordinate at 0.
                    Dim _pt As New Point

                    For Each attr As XmlAttribute In point.Attributes
                        Dim aname = attr.Name
                        Select Case aname
                            Case "X"
                                _pt.X = attr.Value
                            Case "Y"
                                _pt.Y = attr.Value
                        End Select
                    Next
                    _sh.Points.Add(_pt)
                Next
                _cp.CShapes.Add(_sh)
            Next
            ' The result is assigned only after every shape has parsed; if an exception is thrown,
            ' _BRet stays Nothing and Nothing is returned.
            _BRet = _cp

        Catch ex As Exception
            DE(ex)
        End Try

        Return _BRet
    End Function
End Class
