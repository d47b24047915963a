Partial Public Class Applist
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the default stage files for the chosen tracking category under dts.subdirectory
    ''' "stages/", then makes sure "000-Unassigned.xml" exists there. The default set is written
    ''' only when the stages directory does not exist yet. An existing directory is never refilled
    ''' or merged, even if it is empty or holds another category's files. The unassigned file is
    ''' checked on every call, whatever the selection.
    ''' </summary>
    Private Sub set_stages(ByVal selection As String)
        ' The selection must match one of these literal category names. Anything that matches none
        ' of them, including an empty string or Nothing, falls through to Case Else and gets the
        ' generic numbered stages.
        Select Case selection
            ' Each category block has the same shape: one existence test on the stages folder,
            ' then CreateDirectory, then File.Create for each stage in prefix order, ending with
            ' Misc. For "Health Records" a fresh folder receives eleven stage files, 010 through
            ' 100 plus 110, and the unassigned step after the Select adds a twelfth. Select Case
            ' compares strings under the Option Compare setting in force. Under the default Binary
            ' setting the match is case-sensitive, so "health records" would reach Case Else and
            ' get the generic stages.
            Case "Health Records"
                ' This directory check is the only thing stopping a second call from running
                ' File.Create again. File.Create truncates an existing file, so without the check
                ' every saved stage would be emptied each time the category is chosen.
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    ' The directory has to exist before any File.Create below, because File.Create
                    ' does not create missing parent folders. dts.subdirkey is joined to "stages/"
                    ' with no separator of its own, so it must already end in a path separator.
                    ' Otherwise "stages" is glued onto the last folder name.
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    ' Stage names carry a zero-padded three-digit prefix, so sorting by name gives
                    ' the intended order. For example, "090-" sorts before "100-", whereas "90-"
                    ' would sort after "100-" because "9" is greater than "1". Each file starts at
                    ' zero bytes.
                    System.IO.File.Create(dts.subdirkey & "stages/010-Doctors Visits.xml").Close()
                    ' File.Create returns an open FileStream, and each call chains Close to it.
                    ' That releases the handle at once instead of whenever the stream is
                    ' finalised, so later code can open the same file for writing without a
                    ' sharing conflict.
                    System.IO.File.Create(dts.subdirkey & "stages/020-Rx.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Dentist Visits.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Eye Exams.xml").Close()
                    ' The order of these calls has no effect on how the names sort. A stage
                    ' created later with prefix 055 would still sort between 050 and 060, because
                    ' only the file name is compared.
                    System.IO.File.Create(dts.subdirkey & "stages/050-Hospital Visits.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Surgeries.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Insurance Info.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Out of Pocket.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Lab and Xray.xml").Close()
                    ' 100 is the highest prefix that any named stage in this method uses. That
                    ' leaves 110 free for Misc in every category.
                    System.IO.File.Create(dts.subdirkey & "stages/100-Physical Therapy.xml").Close()
                    ' "110-Misc.xml" ends every category's set, so it sorts after the highest
                    ' numbered stage in any list. The unassigned file uses "000-" so it sorts
                    ' ahead of all of them. Keep new stages between 010 and 100 to preserve that
                    ' order.
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Home Repair" writes eleven files on a fresh folder, the same count as "Health
            ' Records". A folder is filled at most once, by whichever block runs first. Because of
            ' that, stage names from two categories never end up side by side through this method,
            ' even where lists share names such as Misc.
            Case "Home Repair"
                ' Each block builds the path string again by concatenation. If the folder name
                ' changes, it must change in every block and in the unassigned step after the
                ' Select. Otherwise the existence test and the file writes would point at
                ' different folders.
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Plumbing.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Heating.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Air Conditioning.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Garage Doors.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Yard.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Deck.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Building.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Appliances.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Insurance.xml").Close()
                    ' Spaces in stage names go straight into the file names, and File.Create needs
                    ' no quoting for them.
                    System.IO.File.Create(dts.subdirkey & "stages/100-Mortgage and Bills.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Car Servicing" writes eight files on a fresh folder: seven stages from 010 to 070,
            ' then Misc. The unassigned step brings the total to nine.
            Case "Car Servicing"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Oil Changes.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Servicing.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Tires.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Inspections.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Mileage.xml").Close()
                    ' Within one category each prefix appears once. Two stages with the same
                    ' number would have no defined order between them except by the text after the
                    ' hyphen.
                    System.IO.File.Create(dts.subdirkey & "stages/060-Car Tax.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Insurance Info.xml").Close()
                    ' The prefixes here jump from 070 to 110. Gaps are allowed: only the relative
                    ' order of the prefixes matters, so Misc still sorts last.
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Travel Records" writes eleven files. Suppose an earlier call with "Car Servicing"
            ' already made the stages folder. Choosing "Travel Records" then skips this whole
            ' block, the folder keeps the eight car files, and only 000-Unassigned.xml may be
            ' added afterwards.
            Case "Travel Records"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Domestic.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-International.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Air Travel.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Road Travel.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Cruises.xml").Close()
                    ' Letter case in the names does not affect order here. For "060-Man Made
                    ' places" against "070-Natural Sceneries", the comparison is decided at the
                    ' third character, '0' against... more precisely '6' against '7', before any
                    ' letter is reached.
                    System.IO.File.Create(dts.subdirkey & "stages/060-Man Made places.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Natural Sceneries.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Costs.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Travel Documents.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/100-Important Photos.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Book Reading" writes eleven files, 010 through 100 and then Misc, which is the same
            ' prefix run as "Travel Records".
            Case "Book Reading"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Favorite Books.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Fiction.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Non Fiction.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Favorite Quotes.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-History.xml").Close()
                    ' The name after the hyphen is used exactly as written, including the capital
                    ' B inside "AutoBiographies". Code that builds the same file path from this
                    ' name must use the same spelling and case to find it.
                    System.IO.File.Create(dts.subdirkey & "stages/060-AutoBiographies.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Education.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Technical.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Leisure.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/100-CookBooks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Passwords Storage" is one of the two shortest named lists, with five files: 010 to
            ' 040 and then Misc. Prefixes 050 to 100 are unused, so a stage added at 050 would
            ' sort after "Shopping Accounts" and before Misc.
            Case "Passwords Storage"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Email Accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Financial Accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Business Accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Shopping Accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If

            ' A failure on any File.Create in these blocks leaves the directory in place with only
            ' some of the files. Later calls then see the directory and never add the rest, and
            ' the unassigned step further down is skipped for that call because the exception
            ' leaves the method.
            Case "Stocks"
                ' "Stocks" writes six files, 010 to 050 plus Misc. Those six files are all the
                ' folder ever receives from this block, even if later calls pass "Stocks" again.
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Already Invested.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Great leads.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Potential to invest.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Invest this week.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Research Later.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Student Coursework" writes six files on a fresh folder, 010 to 050 and then Misc,
            ' so its count matches "Stocks".
            Case "Student Coursework"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Due this week.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Due this month.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Work needed.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Satisfactory results.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Allergies" writes five files, the same count as "Passwords Storage": stages 010 to
            ' 040, then Misc.
            Case "Allergies"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Recurring.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Seasonal.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Suspected.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Analysis required.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Friends Addresses" writes six files, 010 to 050 plus Misc. This literal and the
            ' stage name "090-Friends addresses" in "Personal Address History" differ only in
            ' letter case. Matching the selection and naming a file are separate, so one does not
            ' affect the other.
            Case "Friends Addresses"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Close friends.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Acquaintances.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Business friends.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-School friends.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Family friends.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Shopping Lists" writes six files. Its "020-Books" stage is a file only inside this
            ' category's folder, and nothing here links it to the "Book Reading" category.
            Case "Shopping Lists"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Groceries.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Books.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Big Items.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Electronics.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Gifts.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Outstanding Debt" writes nine files on a fresh folder, eight stages from 010 to 080
            ' and then Misc. With the unassigned file that makes ten.
            Case "Outstanding Debt"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Home.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Auto.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Credit Cards.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Healthcare.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Student Loans.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Business Debt.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Short term debt.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Long term debt.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Weight and Exercise" writes nine files, 010 to 080 plus Misc, the same prefix run
            ' as "Outstanding Debt".
            Case "Weight and Exercise"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Holiday Season.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Weekday Exercise.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Weekend Exercise.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Gym Exercise.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Outdoor Exercise.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Sports.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Long term weight.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Last year weight.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Kids Activities" also writes nine files, 010 to 080 and Misc. The selection string
            ' has no apostrophe, so a caller passing "Kid's Activities" would reach Case Else.
            Case "Kids Activities"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-School Work.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Home Work.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-School sports.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Home sports.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Exercise time.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-TV time.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Sports leagues.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Car pools.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Jobs" writes eleven files on a fresh folder, using every prefix from 010 to 100
            ' before Misc.
            Case "Jobs"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Jobs near home.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Jobs with long commute.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Good salary jobs.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Jobs with large companies.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Startup jobs.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-To apply this week.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Already applied.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Positive feedback.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Negative feedback.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/100-Job offers.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Retirement Accounts" writes eleven files, 010 to 100 plus Misc.
            Case "Retirement Accounts"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    ' The digits in "401Ks" do not disturb the order. Against "020-Pensions" the
                    ' comparison already differs at the second character ('1' against '2'), so the
                    ' 401 is never compared.
                    System.IO.File.Create(dts.subdirkey & "stages/010-401Ks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Pensions.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-IRAs.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-ROTH IRAs.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Mutual funds.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Bank accounts.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Home Equity.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Real Estate.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Social Security.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/100-Other income.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Personal Address History" writes ten files, nine stages from 010 to 090 and then
            ' Misc. With the unassigned file that makes eleven.
            Case "Personal Address History"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current Address.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Current City.xml").Close()
                    ' The "10" inside "Last 10 years" and "Over 10 years" plays no part in
                    ' sorting. The prefixes 030 and 040 already decide the order at the second
                    ' character.
                    System.IO.File.Create(dts.subdirkey & "stages/030-Last 10 years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Over 10 years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Important event addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Spouse addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Kids addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Parents addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Friends addresses.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Sales Leads" writes eight files, 010 to 070 plus Misc, the same count as "Car
            ' Servicing".
            Case "Sales Leads"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-New Leads.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Contact Established.xml").Close()
                    ' A digit inside the name, as in "Close in 6 months", is part of the file name
                    ' text only and does not act as an ordering key.
                    System.IO.File.Create(dts.subdirkey & "stages/030-Close in 6 months.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Bid Due.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Proposal Submitted.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Bid Won.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Followup Needed.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Marketing Events" writes eight files on a fresh folder: seven stages and then Misc.
            Case "Marketing Events"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Events being planned.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Funding allocated.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-In Progress.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Event Completed.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Results Evaluation.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Lessons Learned.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Followup.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Weekly Tasks" writes eleven files, 010 to 100 and then Misc.
            Case "Weekly Tasks"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-High priority tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Medium priority tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Resume worthy tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Yearly review reminders.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Team tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-External tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Special Awards tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Training tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Special tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/100-Personal tasks.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Executive Info Records" writes eleven files. The selection must include "Info"
            ' spelled exactly this way; "Executive Information Records" would match nothing and
            ' get the generic Stage 1 to Stage 10 set.
            Case "Executive Info Records"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-High priority Info.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Medium priority Info.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Current year records.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Historical records.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Team personal info.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Reliable direct reports.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Tech experts.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Financial experts.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Special Goto people.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/100-Strategy Information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Email Templates" writes six files, 010 to 050 plus Misc.
            Case "Email Templates"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Thank You Notes.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Introduction.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Touch base.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Birthday wishes.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Other wishes.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Journalist Info Mgmt" writes eleven files. It matches only the abbreviated literal,
            ' so "Journalist Info Management" would fall through to Case Else.
            Case "Journalist Info Mgmt"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Confirmed Great Story.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-To research more.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Read this great article.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Backpocket stories.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Ready for Publishing.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Share with Peers.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Final Editing.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Review this week.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Review this month.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/100-Completed and Published.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' The sports categories from here to "Other sports" all get the same seven stage
            ' names. A change meant for every sport has to be repeated in each of these blocks.
            Case "Football data"
                ' "Football data" writes seven files, 010 to 060 plus Misc. The trailing " data"
                ' is part of the literal, so a selection of just "Football" reaches Case Else and
                ' gets ten numbered stages instead.
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Basketball data" writes the same seven file names as "Football data". A stages
            ' folder made for one sport therefore cannot be told apart from one made for another
            ' by its file names alone.
            Case "Basketball data"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Baseball data" gets the seven shared sports stages, 010 to 060 and Misc.
            Case "Baseball data"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Hockey data" gets the same seven shared sports files. The shared list means a
            ' renamed sports stage must be edited here as well.
            Case "Hockey data"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Soccer data" writes the seven shared sports files, 010 to 060 plus Misc, on a fresh
            ' folder only.
            Case "Soccer data"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Cricket data" gets the same seven files, with eight in total once
            ' 000-Unassigned.xml is added after the Select.
            Case "Cricket data"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Golf data" writes the shared seven sports stages when the folder is absent.
            Case "Golf data"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' "Other sports" has a lowercase "sports" and no " data" suffix, unlike the other
            ' sports literals. Under a case-sensitive comparison, "Other Sports" would not match.
            Case "Other sports"
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    System.IO.File.Create(dts.subdirkey & "stages/010-Current year.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Previous years.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-High priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Medium priority.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Personal favourites.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Small talk information.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
            ' This is the fallback for any unrecognised selection. It gives ten generically named
            ' stages plus Misc, using the same prefix scheme as the named categories.
            Case Else
                ' Case Else writes eleven files on a fresh folder. Any misspelled or shortened
                ' selection gets this set, for example "Car Service" instead of "Car Servicing".
                If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                    System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
                    ' These names count from 1 while the prefixes count in tens, so "Stage N" gets
                    ' prefix N times 10. For example, Stage 4 is "040" and Stage 10 is "100".
                    System.IO.File.Create(dts.subdirkey & "stages/010-Stage 1.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/020-Stage 2.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/030-Stage 3.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/040-Stage 4.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/050-Stage 5.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/060-Stage 6.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/070-Stage 7.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/080-Stage 8.xml").Close()
                    System.IO.File.Create(dts.subdirkey & "stages/090-Stage 9.xml").Close()
                    ' The prefix is what keeps Stage 10 after Stage 9. Sorted by name alone,
                    ' "Stage 10" would come before "Stage 2", because after "Stage " the character
                    ' '1' is less than '2'. With prefixes, "100-" sorts after "090-".
                    System.IO.File.Create(dts.subdirkey & "stages/100-Stage 10.xml").Close()
                    ' Misc takes 110 here too, so the generic set follows the same rule as the
                    ' named ones: it sorts last among the stages and after 000-Unassigned.
                    System.IO.File.Create(dts.subdirkey & "stages/110-Misc.xml").Close()
                End If
        End Select

        ' This step runs after the Select for every selection, including categories whose
        ' directory already existed before this call. The existence check matters because the
        ' XmlTextWriter below would overwrite an existing file, wiping whatever is already
        ' recorded as unassigned.
        If Not (System.IO.File.Exists(dts.subdirkey & "stages/000-Unassigned.xml")) Then
            ' The stages directory is created here if it is absent, because the XmlTextWriter
            ' cannot create the file in a folder that does not exist.
            If Not (System.IO.Directory.Exists(dts.subdirkey & "stages/")) Then
                ' CreateDirectory makes every missing folder along the path, so this also covers
                ' the case where dts.subdirkey itself does not exist yet. If the folder is already
                ' there, it does nothing.
                System.IO.Directory.CreateDirectory(dts.subdirkey & "stages/")
            End If
            ' Passing Nothing as the encoding makes XmlTextWriter use UTF-8 and leave the encoding
            ' attribute out of any XML declaration. No declaration or element is written before
            ' Close, so this only makes the file exist.
            Dim file_writer As New System.Xml.XmlTextWriter(dts.subdirkey & "stages/000-Unassigned.xml", Nothing)
            ' Closing straight away releases the file, so this method keeps no handle open on the
            ' unassigned file.
            file_writer.Close()
        End If
    End Sub

End Class
