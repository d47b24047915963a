' Builds an empty XML skeleton file named temp.xml for the record template that matches the
' current app_name, with one empty element for each field of that template. Set_temp_file reads
' three pieces of form state: app_name chooses the template, LabelApp.Text names the root element,
' and subdirkey is the path prefix. Each of its seventeen branches opens a new writer on the same
' path, then writes the declaration, the root, the field elements in a fixed order, and closes the
' file. A call therefore leaves at most one freshly written temp.xml. When app_name matches no
' branch, nothing is written and any earlier temp.xml stays as it was.
#Region "Imports"
Option Strict Off
Imports System
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Drawing.Text
Imports System.Drawing.Printing


#End Region

Partial Public Class dts1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every branch follows the same sequence: create the writer, set indentation, write the
    ''' declaration, open the root, write each field as a start tag followed at once by its end tag,
    ''' close the root, end the document and close the writer. The branches are separate If
    ''' statements rather than ElseIf. Because app_name is never assigned in this method and the
    ''' compared literals all differ, at most one branch runs per call. Each name passes through
    ''' Replace, which turns every space into an underscore, because XML element names cannot
    ''' contain spaces.
    ''' </summary>
    Private Sub Set_temp_file()
        ' Declared once and assigned only inside whichever branch runs. No branch uses it after
        ' Close, so on return it holds either a closed writer or Nothing.
        Dim tempwriter As XmlTextWriter
        ' Health Records template: fourteen field elements, in document order from Patient_Name
        ' through Comments. This ties with Jobs for the most fields of any template here.
        If app_name = "Health Records" Then
            ' The path is subdirkey joined directly to temp.xml with no separator added, so
            ' subdirkey must already end in a directory separator. For example, a prefix of
            ' records\ gives records\temp.xml. The writer creates the file or truncates an
            ' existing one, and passing Nothing as the encoding makes it write UTF-8.
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                ' The declaration must be the first thing the writer emits. Next, the root takes
                ' its name from the label text with spaces replaced by underscores, so a label
                ' reading Health Records yields a root named Health_Records. The root name comes
                ' from LabelApp.Text rather than app_name, so the two strings need not match.
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Patient Name", " ", "_"))
                ' A start tag closed at once with no content in between makes the writer emit a
                ' self-closing empty element, so this leaves Patient_Name as an empty placeholder
                ' for the field.
                .WriteEndElement()

                ' The order of these pairs sets the order of the fields in the file. Moving a pair
                ' moves that element among its siblings.
                .WriteStartElement(Replace("Date Symptom Started", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Symptom Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Symptom Description", " ", "_"))
                .WriteEndElement()

                ' Replace swaps every space one for one, so the two spaces after Date become two
                ' underscores and the element is named Date__Symptom_Ended. Code that looks this
                ' element up by name has to use exactly that spelling.
                .WriteStartElement(Replace("Date  Symptom Ended", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date of Visit", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Doctor Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Type of Doctor", " ", "_"))
                .WriteEndElement()


                ' Doctors_Phone_Number and Doctors_Location keep their capitals, and XML names are
                ' case-sensitive, so any lookup must match the case exactly.
                .WriteStartElement(Replace("Doctors Phone Number", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Doctors Location", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Drugs prescribed", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Referred to Specialist Info", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Other Info", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                ' Each inner WriteEndElement has already closed its own field, so this call closes
                ' the element named from LabelApp.Text.
                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                ' Close flushes the indented text to disk and releases the file. Until it runs,
                ' temp.xml may be incomplete and still held open by this writer.
                .Close() 'closes the object
            End With
        End If

        ' Home Repair template: eleven field elements, from Type_of_Maintenance through Comments,
        ' written under a root named from the label text.
        If app_name = "Home Repair" Then
            ' Same path as every other branch, so whichever template runs replaces the previous
            ' temp.xml entirely rather than adding to it.
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Type of Maintenance", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date of Event", " ", "_"))
                .WriteEndElement()

                ' The spaces around the hyphen each become an underscore, giving
                ' Who_fixed_problem_-_Company_Name. The hyphen is kept, which XML allows anywhere
                ' in a name except the first character.
                .WriteStartElement(Replace("Who fixed problem - Company Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Description of problem", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Address of Company", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Name of Technician", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Phone Number of Company", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Cost to fix", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Rating of work", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Recommend to friends", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                ' Closes the root only after all eleven fields are closed, so every field ends up
                ' as a direct child of the root.
                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Car Servicing template: eleven field elements, from Car_Name_-_Year_-_Make_-_Model
        ' through Comments.
        If app_name = "Car Servicing" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Car Name - Year - Make - Model", " ", "_"))
                ' This closes the first field, whose name keeps its three hyphens with an
                ' underscore on each side of each one.
                .WriteEndElement()

                .WriteStartElement(Replace("Date of Servicing", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Type of Servicing", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Serviced at - Company Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Serviced By - Person Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Car Miles", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Address and Phone of Company", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Cost", " ", "_"))
                .WriteEndElement()


                ' Rating_of_Work is spelled with a capital W here but with a lower-case w in Home
                ' Repair. The two templates produce element names that differ by case.
                .WriteStartElement(Replace("Rating of Work", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Recommend to friends", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Travel Records template: eleven field elements. Its last field is Other_Comments rather
        ' than the Comments element that fifteen of the seventeen templates end with.
        If app_name = "Travel Records" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Travelled to place", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Start Date of Travel", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Names of people who travelled", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("End date of Travel", " ", "_"))
                .WriteEndElement()

                ' Yields Travelled_by_-_car_-_airline_name. The hyphens stay and the surrounding
                ' spaces become underscores.
                .WriteStartElement(Replace("Travelled by - car - airline name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Travelled from place", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Hotel name and phone number", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Recommend hotel to friends", " ", "_"))
                .WriteEndElement()


                ' The lower-case c is kept, so the element is cost_of_trip. Element names are
                ' case-sensitive, so it is a different name from Cost in the Car Servicing
                ' template.
                .WriteStartElement(Replace("cost of trip", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Memorable events", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Other Comments", " ", "_"))
                .WriteEndElement()


                ' Closing the root here, then ending the document, completes a well-formed file
                ' with a single root holding eleven empty children.
                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If


        ' Book Reading template: ten field elements, from My_Name through Comments.
        If app_name = "Book Reading" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("My Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Book Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date Started Reading", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Author", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date Completed Reading", " ", "_"))
                .WriteEndElement()

                ' Fiction_or_non-fiction keeps its hyphen, which is allowed inside an element
                ' name.
                .WriteStartElement(Replace("Fiction or non-fiction", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Recommended By", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Summary in a few lines", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Quotable phrases from Book", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If


        ' Passwords Storage template: ten field elements, from Account_Name through Comments. Like
        ' every other branch, it writes only empty placeholders, so no field value is written
        ' here.
        If app_name = "Passwords Storage" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Account Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Account Website URL", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Account UserId", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Password", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Security Q and A", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date last set", " ", "_"))
                .WriteEndElement()

                ' PIN keeps its capitals unchanged, since Replace only touches spaces.
                .WriteStartElement(Replace("PIN", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Any other security Info", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("EmailId used on Account", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If


        ' Stocks template: eleven field elements, from Ticker through Comments.
        If app_name = "Stocks" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Ticker", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Company Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Event at the Company", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Company location and website", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Business type", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Stock price today", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Who referred this stock", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Why did they refer it", " ", "_"))
                .WriteEndElement()

                ' Gives My_interest_level_on_a_scale_of_10. The digits are allowed because they
                ' are not the first character of the name.
                .WriteStartElement(Replace("My interest level on a scale of 10", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Why does it interest me", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If


        ' Student Coursework template: twelve field elements, from Year_or_Grade through Comments.
        If app_name = "Student Coursework" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Year or Grade", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Course Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Assignment name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Teacher name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Deadline", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Status", " ", "_"))
                .WriteEndElement()

                ' Becomes Related_material_Information_websites_etc. Every space becomes an
                ' underscore and nothing else is changed.
                .WriteStartElement(Replace("Related material Information websites etc", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Issues to resolve", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Discuss with", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Books to refer", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Save Information", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Allergies template: twelve field elements, from Suspected_allergen through Comments.
        If app_name = "Allergies" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Suspected allergen", " ", "_"))
                .WriteEndElement()

                ' Symptom_Description also appears in the Health Records template. The two never
                ' share a file, since each call writes only one template's skeleton.
                .WriteStartElement(Replace("Symptom Description", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Severity", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("First time or repeat", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date and time of event", " ", "_"))
                .WriteEndElement()

                ' This is the longest field name in the method, and it becomes
                ' Other_possible_causes_for_the_allergic_reaction.
                .WriteStartElement(Replace("Other possible causes for the allergic reaction", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Symptom lasted for", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Drugs or healing process", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Information sources", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Urgent contact Info", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Cause and effect reasoning", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Friends Addresses template: twelve field elements, from Name_of_friend through
        ' Landmarks_to_note_. It is one of the two templates, with Travel Records, that has no
        ' Comments element.
        If app_name = "Friends Addresses" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Name of friend", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Address", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Last visited", " ", "_"))
                .WriteEndElement()

                ' Trailing spaces are replaced too, so this element is Phone_numbers__ with two
                ' trailing underscores. The next six names likewise end in two underscores, and
                ' Landmarks_to_note_ ends in one.
                .WriteStartElement(Replace("Phone numbers  ", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Email id  ", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Distance from my house  ", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Names of spouse and children  ", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Works at company  ", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Birthdays  ", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Common Interests  ", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Directions as sent by friend  ", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Landmarks to note ", " ", "_"))
                .WriteEndElement()


                ' Closes the root after twelve fields; no Comments element is written for this
                ' template.
                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If


        ' Shopping Lists template: eleven field elements, from Item_name through Comments.
        If app_name = "Shopping Lists" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Item name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Buy now or later", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Buy from which store", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date of Entry", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Item entered by", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Item approx cost", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Gift to whom", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Websites with more info", " ", "_"))
                .WriteEndElement()


                ' Quantity_to_buy is written as an empty element like all the others. This method
                ' writes names only, never values.
                .WriteStartElement(Replace("Quantity to buy", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Item description", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Outstanding Debt template: twelve field elements, from Debt_Name through Comments.
        If app_name = "Outstanding Debt" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Debt Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Debt Type", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Debt website and contact Info", " ", "_"))
                .WriteEndElement()

                ' The first six fields all begin with Debt_, so each name stays distinct only
                ' through the words that follow.
                .WriteStartElement(Replace("Debt Amount outstanding", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Debt since date", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Debt already paid", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Target date to pay in full", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Interest Rate", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Min Monthly Payment", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Contact phone number", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Strategy to pay debt off", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If


        ' Weight and Exercise template: nine field elements, from Date_of_recording through
        ' Comments. This ties with Personal Address History for the fewest fields.
        If app_name = "Weight and Exercise" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Date of recording", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Reason to record", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Weight", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Weekly exercise count", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Diet Control criteria", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Problems with exercising", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Type of workout", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Strategy to lose weight", " ", "_"))
                .WriteEndElement()


                ' Comments is the last child here as well, so fifteen of the seventeen templates
                ' end with an element of that exact name.
                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Kids Activities template: twelve field elements, from Date_of_Activity through Comments.
        If app_name = "Kids Activities" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Date of Activity", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Type of Activity", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Location", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Kid Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Schedule details", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Cost for activity", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date Ending", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Stuff to buy for activity", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Contact Info of coach or organizer", " ", "_"))
                .WriteEndElement()


                ' The trailing space makes this Time_commitment_, and the next field likewise ends
                ' as Notes_for_Management_of_time_ with one trailing underscore.
                .WriteStartElement(Replace("Time commitment ", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Notes for Management of time ", " ", "_"))
                .WriteEndElement()


                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Jobs template: fourteen field elements, from Applicant_Name through Comments. This ties
        ' with Health Records for the most fields.
        If app_name = "Jobs" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Applicant Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Job Title", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Company Name", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Job Location", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Source of Information", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date of Information", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Job Salary", " ", "_"))
                .WriteEndElement()

                ' Becomes Phone_Number_and_emailid. The lower-case emailid is kept exactly as
                ' written.
                .WriteStartElement(Replace("Phone Number and emailid", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("People I know at company", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Date Resume sent", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("My Interest level", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Job Description", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Cover letter", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Retirement Accounts template: eleven field elements, from Account_Name through Comments.
        If app_name = "Retirement Accounts" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Account Name", " ", "_"))
                ' Account_Name is also the first field of the Passwords Storage template. Only the
                ' root name, taken from the label, tells the two files apart.
                .WriteEndElement()

                .WriteStartElement(Replace("Account Type", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Account website and location", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Account value", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Account number", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Beneficiary Details", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("PIN or password", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Source of money", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Phone number of company", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Money in which Mutual funds or stock", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                .Close() 'closes the object
            End With
        End If

        ' Personal Address History template: nine field elements, from Address_start_and_end_date
        ' through Comments.
        If app_name = "Personal Address History" Then
            tempwriter = New XmlTextWriter(subdirkey & "temp.xml", Nothing)
            With tempwriter
                .Formatting = Formatting.Indented 'Use automatic indentation for readability
                .WriteStartDocument()
                'Write an element (this one is the root)
                .WriteStartElement(Replace((LabelApp.Text), " ", "_"))

                'Write the first element
                .WriteStartElement(Replace("Address start and end date", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Street Address", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("City State and Zip", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Phone Number", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Neighborhood Contacts", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Type of house", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Mortgage or rent details", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Major Events at that residence", " ", "_"))
                .WriteEndElement()

                .WriteStartElement(Replace("Comments", " ", "_"))
                .WriteEndElement()


                .WriteEndElement() 'Closes the root element

                .WriteEndDocument() 'Ends the document. WriteState is now "Closed"
                ' After this Close the method returns. Every branch that ran has released
                ' temp.xml, since each ends with its own Close.
                .Close() 'closes the object
            End With
        End If

    End Sub


End Class
