''' <summary>
''' Holds file helpers and a key check. cf and cd create a file or folder only when it is absent,
''' and photos narrows a file listing to image files. check_key_photo stores its arguments in dts
''' fields, makes sure the key folder exists, then tests the first line of key.txt against the given
''' ratio.
''' </summary>
Public Class subs


    Public Sub cf(ByVal dir As String, ByVal fname As String) ' create file
        If Not System.IO.File.Exists(dir & fname) Then
            ' File.Create returns an open stream; disposing it at once releases the handle so
            ' later opens of the new empty file do not hit a sharing conflict.
            System.IO.File.Create(dir & fname).Dispose()
        End If
    End Sub

    Public Sub cd(ByVal dir As String) ' create directory if directory doesn exist
        If Not System.IO.Directory.Exists(dir) Then
            System.IO.Directory.CreateDirectory(dir)
        End If
    End Sub

    Public Function photos(ByVal files() As System.IO.FileInfo) As System.IO.FileInfo() ' only the files whose extension an image decoder takes, so Thumbs.db or desktop.ini is no photo
        ' Decoder extensions come as lists like *.BMP;*.DIB, so wrapping the joined list in
        ' semicolons lets each pattern match only whole.
        Dim exts As String = ";" & String.Join(";", Drawing.Imaging.ImageCodecInfo.GetImageDecoders().Select(Function(c) c.FilenameExtension)).ToUpper & ";"
        Return files.Where(Function(f) exts.Contains(";*" & f.Extension.ToUpper & ";")).ToArray()
    End Function

    Public Function check_key_photo(ByVal subdir, ByVal key_num, ByVal key_den)

        dts.subdir = subdir
        dts.subdirkey = subdir & "key\"

        dts.key_num = key_num
        dts.key_den = key_den


        cd(dts.subdirkey)

        Dim key As String ' from file
        Dim key_valid As Boolean

        key_valid = True

        If System.IO.File.Exists(dts.subdirkey & "key.txt") Then
            Dim fstream As New System.IO.FileStream(dts.subdirkey & "key.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim reader As New System.IO.StreamReader(CType(fstream, System.IO.Stream))

            'reset
            reader.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)

            key = reader.ReadLine

            reader.Close()
            fstream.Close()

            ' An empty file makes ReadLine return Nothing, which fails IsNumeric before Length is
            ' read, so it counts as an invalid key.
            If IsNumeric(key) AndAlso key.Length = 11 Then ' 11 digits
                Dim k1, k2 As Integer ' first five, next six
                k1 = CInt(key.Substring(0, 5))
                k2 = CInt(key.Substring(5, 6))

                ' The division yields a Double that CInt rounds to even. With key_num 3 and
                ' key_den 2, a first part of 12345 gives 18517.5, so the six digits must read
                ' 018518.
                If CInt(k1 * key_num / key_den).Equals(k2) Then
                    'fine
                    key_valid = True
                Else
                    MsgBox("Invalid key found in key file.")
                    key_valid = False
                End If


            Else
                MsgBox("Invalid key found in key file. ")
                key_valid = False
            End If

        Else
            ' A missing key.txt returns False without showing any message.
            key_valid = False

        End If

        If key_valid Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
