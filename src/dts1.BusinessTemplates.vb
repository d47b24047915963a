' Builds a blank XML record template on disk for the business application named in app_name.
' Set_temp_file_business compares app_name against six exact strings to pick one fixed list of
' field names. It turns the spaces in each name into underscores and writes the fields as empty
' children under a root element named from LabelApp.Text. The shared fields subdirkey and LabelApp
' must be set before the call, because they decide where temp.xml is written and what its root
' element is called.
Option Explicit On
Imports System.Xml
Imports Microsoft.Win32
Imports System.IO.Compression
Imports System.Security.Cryptography
Partial Public Class dts1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' app_name must match one of the literal names exactly, case included. subdirkey is joined to
    ''' the file name with no separator added, so "C:\data\" gives "C:\data\temp.xml" while
    ''' "C:\data" gives "C:\datatemp.xml".
    ''' </summary>
    Public app_name, subdirkey As String
    ''' <summary>
    ''' Only this label's Text is read here. After its spaces become underscores it names the root
    ''' element, so the root can differ from app_name.
    ''' </summary>
    Public LabelApp As New System.Windows.Forms.Label
    ''' <summary>
    ''' Writes temp.xml with one empty element per field. If app_name matches none of the six names,
    ''' no file is created or changed, and any existing temp.xml stays as it was.
    ''' </summary>
    Private Sub Set_temp_file_business()

        'Creating temp.xml  for first time
        If app_name = "Sales Leads" Then
            ' Passing Nothing as the encoding makes the writer use UTF-8 and leave the encoding
            ' attribute out of the declaration. Opening the path replaces any temp.xml already
            ' there.
            Dim inxmlw As New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With inxmlw
                .Formatting = Formatting.Indented
                .WriteStartDocument()
                ' For example, a label reading "Sales Leads" gives the root <Sales_Leads>. This
                ' element stays open while the field elements below are written inside it.
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                ' Each field is a start followed at once by an end, so it appears as an empty
                ' self-closing element such as <Product_Name />. The order of these pairs is the
                ' order of the fields in the file.
                .WriteStartElement(Replace("Product Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Target Company", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of Lead", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Lead Short Description", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Sales Person Assigned", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Potential size of contract", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Contact at Target Company", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Phone number and email", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Sales Strategy", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()

                ' This end closes the root opened above. WriteEndDocument then finishes the
                ' document, and Close flushes the output and releases the file so it can be opened
                ' again.
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If

        ' Marketing Events has the longest list, fourteen fields. Its field Sales_Leads is only an
        ' element name here and has nothing to do with the Sales Leads template above.
        If app_name = "Marketing Events" Then
            Dim inxmlw As New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With inxmlw
                .Formatting = Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Product Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Event Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Location", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Lead Person", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of Event", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Team Information", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Vision", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Mission", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Objective", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Total Cost", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Total Budget", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Research Comments", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Sales Leads", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Event Effectiveness", " ", "_"))
                .WriteEndElement()

                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        ' Weekly Tasks starts with Week_Starting rather than a product or company field. Like most
        ' of the other lists, it ends with Comments.
        If app_name = "Weekly Tasks" Then
            Dim inxmlw As New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With inxmlw
                .Formatting = Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Week Starting", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Task Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Task Type", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Task Status", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Task Description", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Any Issues", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Dependencies", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Complete By", " ", "_"))
                .WriteEndElement()
                ' Only spaces are replaced, so the hyphens stay and the name becomes
                ' If_eligible_-_rewrite_and_include_in_Resume. That is still a legal XML name
                ' because a hyphen is not its first character.
                .WriteStartElement(Replace("If eligible - rewrite and include in Resume", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()

                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        ' Executive Info Records writes nine fields. Replace keeps case as written, so one element
        ' comes out lowercase as their_phone_number_and_email.
        If app_name = "Executive Info Records" Then

            Dim inxmlw As New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With inxmlw
                .Formatting = Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Company Name and Division", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("High Level Mission", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Who is responsible", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("their phone number and email", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Description of their task", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Performance rating on task", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of task", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Task Strategy", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()

                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        ' Email Templates has the shortest list, six fields. "Style of Template - formal or
        ' casual" keeps its hyphen the same way as the Weekly Tasks field above.
        If app_name = "Email Templates" Then
            Dim inxmlw As New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With inxmlw
                .Formatting = Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Template Name", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date of Template", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Style of Template - formal or casual", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Subject line", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Text of Email", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()

                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
        ' Journalist Info Mgmt writes eight fields. "Date", "Website" and "Comments" contain no
        ' spaces, so Replace returns them unchanged.
        If app_name = "Journalist Info Mgmt" Then

            Dim inxmlw As New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With inxmlw
                .Formatting = Formatting.Indented
                .WriteStartDocument()
                .WriteStartElement(Replace(LabelApp.Text, " ", "_"))
                .WriteStartElement(Replace("Story Title", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Date", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Story Source", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Short Description", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Full Text", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Website", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Contact Info", " ", "_"))
                .WriteEndElement()
                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()

                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
        End If
    End Sub


End Class
