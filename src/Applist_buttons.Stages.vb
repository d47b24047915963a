Partial Class Applist_buttons
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the stage files for the chosen tracking category under dts.subdirkey + "stages/",
    ''' then makes sure "000-Unassigned.xml" exists there. Every path is built by plain string
    ''' concatenation, so dts.subdirkey has to end with a path separator. Without one, "stages/" is
    ''' joined straight onto the last folder name and a different folder is used. System.IO on
    ''' Windows accepts the forward slash as a separator.
    ''' </summary>
    Private Sub set_stages(selection As String)
        ' The selection is compared with the category names listed below, and only one branch runs
        ' per call. Any other text, including an empty string, falls to Case Else and gets the
        ' generic "Stage 1" to "Stage 10" set.
        Select Case selection
            ' check_trial calls this with dts.app_name, which is dts.main_app up to the hyphen
            ' minus the one character before it, so a main_app of "Health Records - Home" reaches
            ' this branch. Select Case runs only the first matching Case, and all the Case texts
            ' here differ, so the order of the blocks does not change which one runs. check_trial
            ' builds dts.subdirkey ending in "/key/", so on that path the stages folder sits
            ' inside the key folder.
            Case "Health Records"
                ' The stages folder itself is the only marker that a category has been set up.
                ' When the folder already exists, nothing in this branch runs. So picking another
                ' category later, or deleting single stage files, does not create or replace any
                ' stage file. Only the Unassigned file below is checked on every call. If a
                ' File.Create throws partway through, the folder is left behind and later calls
                ' will not add the remaining files.
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    ' The folder has to exist before the File.Create calls below, which would
                    ' otherwise throw DirectoryNotFoundException.
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    ' The three-digit prefix fixes where each stage falls when file names are
                    ' compared ordinally. Zero padding keeps that order equal to numeric order.
                    ' For example, "090-Lab and Xray.xml" comes before "100-Physical Therapy.xml"
                    ' because "0" is less than "1" at the first character. Unpadded, "90-" would
                    ' come after "100-". New stages need a three-digit prefix to keep their place.
                    System.IO.File.Create(dts.subdirkey + "stages/010-Doctors Visits.xml").Close()
                    ' File.Create opens the new file with no sharing and returns the stream, and
                    ' Close releases it right away. If left open, the file would stay locked until
                    ' the stream was finalized, and opening the same stage file again in this
                    ' process could fail with an IOException.
                    System.IO.File.Create(dts.subdirkey + "stages/020-Rx.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Dentist Visits.xml").Close()
                    ' The files are zero-length, since nothing is written into them here. The
                    ' stage label is held only in the file name, as the text between the first
                    ' hyphen and ".xml".
                    System.IO.File.Create(dts.subdirkey + "stages/040-Eye Exams.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Hospital Visits.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Surgeries.xml").Close()
                    ' Labels go straight into file names, so they cannot contain characters
                    ' Windows forbids in names, such as a colon or a question mark. A "/" would be
                    ' read as a folder separator, and File.Create would throw
                    ' DirectoryNotFoundException for the missing subfolder.
                    System.IO.File.Create(dts.subdirkey + "stages/070-Insurance Info.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Out of Pocket.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Lab and Xray.xml").Close()
                    ' With every prefix from 010 to 100 in use, a new Health Records stage needs a
                    ' prefix between two existing ones. For example, "095-Chiropractor.xml" sorts
                    ' after "090-Lab and Xray.xml" and before "100-Physical Therapy.xml". After
                    ' the first call this folder holds twelve files, counting Misc and the
                    ' Unassigned file added below.
                    System.IO.File.Create(dts.subdirkey + "stages/100-Physical Therapy.xml").Close()
                    ' "110-Misc.xml" closes every category's set. No other stage in any branch has
                    ' a prefix above 100, so Misc always comes after the numbered stages.
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Home Repair has the same shape as Health Records: ten numbered stages and Misc,
            ' eleven files from this branch. The branches differ only in their labels, and the
            ' folder check, the creation steps and the Misc file are repeated in each.
            Case "Home Repair"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    ' File.Create empties any file that already has the given name. Nothing is
                    ' lost here only because the folder was created one line earlier and holds no
                    ' files yet. Without the enclosing folder check, each call would empty the
                    ' stage files already in use.
                    System.IO.File.Create(dts.subdirkey + "stages/010-Plumbing.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Heating.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Air Conditioning.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Garage Doors.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Yard.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Deck.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Building.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Appliances.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Insurance.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/100-Mortgage and Bills.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Car Servicing makes eight files, stages 010 to 070 and Misc. A stage added as
            ' "080-Registration.xml" would sort after "070-Insurance Info.xml" and still before
            ' "110-Misc.xml".
            Case "Car Servicing"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Oil Changes.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Servicing.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Tires.xml").Close()
                    ' Errors from File.Create, such as UnauthorizedAccessException when the folder
                    ' cannot be written, are not caught in this method and pass up through
                    ' check_trial.
                    System.IO.File.Create(dts.subdirkey + "stages/040-Inspections.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Mileage.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Car Tax.xml").Close()
                    ' The same label appears in more than one category, as "070-Insurance
                    ' Info.xml" does here and under Health Records. They do not collide because
                    ' each call writes only into the stages folder under the current
                    ' dts.subdirkey. Two apps share that folder only when the text after the
                    ' hyphen in dts.main_app is the same for both.
                    System.IO.File.Create(dts.subdirkey + "stages/070-Insurance Info.xml").Close()
                    ' Prefixes need not be contiguous. This set stops at 070 and still places Misc
                    ' at 110, so stages can be added in the gap without renumbering Misc.
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Travel Records makes eleven files, the full 010 to 100 range plus Misc, and twelve
            ' once Unassigned is added.
            Case "Travel Records"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Domestic.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-International.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Air Travel.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Road Travel.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Cruises.xml").Close()
                    ' Labels keep their case exactly as written. Windows treats file names that
                    ' differ only in case as the same file. Two such labels in one branch would
                    ' therefore give one file, and the second File.Create would empty the first
                    ' rather than add a stage.
                    System.IO.File.Create(dts.subdirkey + "stages/060-Man Made places.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Natural Sceneries.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Costs.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Travel Documents.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/100-Important Photos.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Book Reading makes eleven files, 010 to 100 and Misc. Because 100 is taken, a new
            ' stage here has to use a prefix between existing ones, or one from 101 to 109, to
            ' stay ahead of "110-Misc.xml". For example, "105" sorts after "100" and before "110".
            Case "Book Reading"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Favorite Books.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Fiction.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Non Fiction.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Favorite Quotes.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-History.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-AutoBiographies.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Education.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Technical.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Leisure.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/100-CookBooks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Passwords Storage makes five files, the fewest of any branch, matched only by
            ' Allergies. With Unassigned the folder ends up holding six.
            Case "Passwords Storage"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    ' Only four named stages here; the prefixes from 050 to 100 are left unused
                    ' before Misc.
                    System.IO.File.Create(dts.subdirkey + "stages/010-Email Accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Financial Accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Business Accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Shopping Accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Stocks makes six files, 010 to 050 and Misc. A new "060-Sold.xml" would sort between
            ' "050-Research Later.xml" and "110-Misc.xml" without renaming anything.
            Case "Stocks"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Already Invested.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Great leads.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Potential to invest.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Invest this week.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Research Later.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Student Coursework makes six files, under prefixes 010 to 050 and 110.
            Case "Student Coursework"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Due this week.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Due this month.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Work needed.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Satisfactory results.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Allergies makes five files, four numbered stages and Misc, the same count as
            ' Passwords Storage, so prefixes 050 to 100 stay free.
            Case "Allergies"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Recurring.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Seasonal.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Suspected.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Analysis required.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Friends Addresses makes six files, 010 to 050 and Misc, the same layout as Shopping
            ' Lists and Email Templates.
            Case "Friends Addresses"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Close friends.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Acquaintances.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Business friends.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-School friends.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Family friends.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Shopping Lists makes six files, 010 to 050 and Misc. The free prefixes 060 to 100
            ' let up to five more stages go in ahead of Misc in the same steps of ten.
            Case "Shopping Lists"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Groceries.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Books.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Big Items.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Electronics.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Gifts.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Outstanding Debt makes nine files, 010 to 080 and Misc, leaving 090 and 100 unused.
            Case "Outstanding Debt"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Home.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Auto.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Credit Cards.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Healthcare.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Student Loans.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Business Debt.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Short term debt.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Long term debt.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Weight and Exercise makes nine files, 010 to 080 and Misc, the same layout as
            ' Outstanding Debt and Kids Activities.
            Case "Weight and Exercise"
                ' Each prefix is used once per branch. If two files in one folder shared a prefix,
                ' their order would fall to the label text after the hyphen, so "020-A.xml" would
                ' come before "020-B.xml".
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Holiday Season.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Weekday Exercise.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Weekend Exercise.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Gym Exercise.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Outdoor Exercise.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Sports.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Long term weight.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Last year weight.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Kids Activities makes nine files, 010 to 080 and Misc.
            Case "Kids Activities"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-School Work.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Home Work.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-School sports.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Home sports.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Exercise time.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-TV time.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Sports leagues.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Car pools.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Jobs makes eleven files, the full 010 to 100 range and Misc.
            Case "Jobs"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Jobs near home.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Jobs with long commute.xml").Close()
                    ' Inserting a Jobs stage between two existing ones needs an in-between prefix.
                    ' For example, "015" sorts after "010" and before "020" because the third
                    ' character decides.
                    System.IO.File.Create(dts.subdirkey + "stages/030-Good salary jobs.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Jobs with large companies.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Startup jobs.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-To apply this week.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Already applied.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Positive feedback.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Negative feedback.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/100-Job offers.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Retirement Accounts makes eleven files, 010 to 100 and Misc.
            Case "Retirement Accounts"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    ' A label may itself begin with digits, as "401Ks" does. Order still comes
                    ' from the three-character prefix, so "010-401Ks.xml" is compared on "010"
                    ' first and stays ahead of "020-Pensions.xml".
                    System.IO.File.Create(dts.subdirkey + "stages/010-401Ks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Pensions.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-IRAs.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-ROTH IRAs.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Mutual funds.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Bank accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Home Equity.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Real Estate.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Social Security.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/100-Other income.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Personal Address History makes ten files, 010 to 090 and Misc, so 100 is the only
            ' step-of-ten prefix left before Misc.
            Case "Personal Address History"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Current Address.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Current City.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Last 10 years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Over 10 years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Important event addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Spouse addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Kids addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Parents addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Friends addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If

            ' Sales pipeline stages, numbered in the order a lead moves through them, from first
            ' contact to a won bid and follow-up.
            Case "Sales Leads"
                ' Sales Leads makes eight files, 010 to 070 and Misc.
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-New Leads.xml").Close()
                    ' A new pipeline step between "050-Proposal Submitted.xml" and "060-Bid
                    ' Won.xml" would take a prefix such as 055 to land between them.
                    System.IO.File.Create(dts.subdirkey + "stages/020-Contact Established.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Close in 6 months.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Bid Due.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Proposal Submitted.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Bid Won.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Followup Needed.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Marketing Events makes eight files, 010 to 070 and Misc, the same layout as Sales
            ' Leads.
            Case "Marketing Events"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Events being planned.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Funding allocated.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-In Progress.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Event Completed.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Results Evaluation.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Lessons Learned.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Followup.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Weekly Tasks makes eleven files, the full 010 to 100 range and Misc.
            Case "Weekly Tasks"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    ' Although these labels start with priority words, position comes from the
                    ' prefix alone. "010-High priority tasks.xml" comes first because of 010, not
                    ' because of its text.
                    System.IO.File.Create(dts.subdirkey + "stages/010-High priority tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Medium priority tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Resume worthy tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Yearly review reminders.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Team tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-External tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Special Awards tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Training tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Special tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/100-Personal tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Executive Info Records makes eleven files, 010 to 100 and Misc.
            Case "Executive Info Records"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-High priority Info.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Medium priority Info.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Current year records.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Historical records.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Team personal info.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Reliable direct reports.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Tech experts.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Financial experts.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Special Goto people.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/100-Strategy Information.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Email Templates makes six files, 010 to 050 and Misc.
            Case "Email Templates"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Thank You Notes.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Introduction.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Touch base.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Birthday wishes.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Other wishes.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Journalist Info Mgmt makes eleven files, 010 to 100 and Misc. The Case text is
            ' matched as written, so a main_app of "Journalist Info Management - X" would not
            ' reach this branch and would get the generic Stage set instead.
            Case "Journalist Info Mgmt"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Confirmed Great Story.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-To research more.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Read this great article.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Backpocket stories.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Ready for Publishing.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Share with Peers.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Final Editing.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Review this week.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Review this month.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/100-Completed and Published.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Each sports category from here to "Other sports" creates the same seven stage files.
            ' Every branch keeps its own copy of the list, so a change made to one sport does not
            ' carry over to the others.
            Case "Football data"
                ' Each of the eight sports branches makes seven files, 010 to 060 and Misc, with
                ' the same names in the same order.
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    ' Because every sports branch writes the same names, the stage files alone do
                    ' not show which sport an app was set up for. Only the app folder reached
                    ' through dts.subdirkey tells them apart.
                    System.IO.File.Create(dts.subdirkey + "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            Case "Basketball data"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            Case "Baseball data"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            Case "Hockey data"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Adding a sport needs a new Case with its own copy of these seven lines. A sport with
            ' no Case gets the ten generic stages through Case Else, not this set.
            Case "Soccer data"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Cricket data, like each sports Case, is compared as a whole string, so "Cricket"
            ' alone would not match and would go to Case Else.
            Case "Cricket data"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Golf data makes the same seven files, and with the Unassigned file the folder holds
            ' eight after the first call.
            Case "Golf data"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If
            ' Other sports is matched only by its exact text. It does not catch any other sport
            ' name, and those still fall to Case Else.
            Case "Other sports"
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    System.IO.File.Create(dts.subdirkey + "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Small talk information.xml").Close()
                    ' With 070 to 100 unused in the sports sets, up to four more stages fit in
                    ' steps of ten ahead of Misc.
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If

            ' Used for any selection not named above. It has the same folder check as the named
            ' categories and creates ten numbered placeholder stages plus Misc.
            Case Else
                ' A selection that differs from every Case text in any character, such as a
                ' trailing space, lands here, and so does an empty app_name. Because the folder is
                ' created here just as in the named branches, an unknown selection still gets a
                ' full eleven-file set rather than an empty stages folder.
                If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")

                    ' Placeholder names follow the same rule as the named sets: prefix 010 to 100
                    ' in steps of 10, with Misc at 110.
                    System.IO.File.Create(dts.subdirkey + "stages/010-Stage 1.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/020-Stage 2.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/030-Stage 3.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/040-Stage 4.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/050-Stage 5.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/060-Stage 6.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/070-Stage 7.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/080-Stage 8.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/090-Stage 9.xml").Close()
                    ' Misc takes the same name at 110 here as in the named categories, so an app
                    ' set up with the generic set has the same Misc file as one set up with a
                    ' named category.
                    System.IO.File.Create(dts.subdirkey + "stages/100-Stage 10.xml").Close()
                    System.IO.File.Create(dts.subdirkey + "stages/110-Misc.xml").Close()
                End If


        End Select

        ' Runs after every branch, including when the stages folder already existed and the branch
        ' above did nothing. This way, a folder set up without an Unassigned file still receives
        ' one. The "000" prefix places it ahead of every other stage, since those start at 010.
        If (Not (System.IO.File.Exists(dts.subdirkey + "stages/000-Unassigned.xml"))) Then
            ' The XmlTextWriter constructor needs the folder to exist and throws
            ' DirectoryNotFoundException otherwise, so the folder is created here if it is absent.
            If (Not (System.IO.Directory.Exists(dts.subdirkey + "stages/"))) Then
                System.IO.Directory.CreateDirectory(dts.subdirkey + "stages/")
            End If
            ' XmlTextWriter given a file name creates the file and replaces any existing one. The
            ' File.Exists check above is what keeps an existing Unassigned file and its contents.
            ' Passing Nothing as the encoding makes the writer use UTF-8.
            Dim writer As Xml.XmlTextWriter = New Xml.XmlTextWriter(dts.subdirkey + "stages/000-Unassigned.xml", Nothing)
            ' Closing at once, with nothing written, leaves the file without an XML declaration or
            ' root element. Closing also releases the file handle so the file can be opened again.
            writer.Close()
        End If
    End Sub

End Class
