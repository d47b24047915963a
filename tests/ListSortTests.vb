''' <summary>
''' Checks that ListSort, used as the comparer for Array.Sort, puts three record files into a
''' different expected order for each sort code. Sorted clones the directory listing on every call,
''' so each assertion starts from the same GetFiles order.
''' </summary>
Public Class ListSortTests

    Private Function Sorted(ByVal code As Integer, ByVal files As FileInfo()) As String()
        ' Sorting in place would carry one assertion's order into the next.
        Dim copy = CType(files.Clone(), FileInfo())
        Array.Sort(copy, New ListSort(code))
        Return copy.Select(Function(f) f.Name).ToArray()
    End Function

    <Fact>
    Public Sub Each_sort_code_orders_the_records_by_its_column()
        Ui.Run(Sub()
                   Directory.CreateDirectory("records/enc")
                   Dim names = {"b_tg_2024-01-03_x.xml", "a_tg_2024-01-01_z.xml", "c_tg_2024-01-02_y.txt"}
                   For i = 0 To names.Length - 1
                       File.WriteAllText("records/" & names(i), "")
                       ' Write times rise one day per index, so b is oldest and c newest; code 21
                       ' gives exactly that order and code 20 its reverse.
                       File.SetLastWriteTime("records/" & names(i), New Date(2020, 1, 1).AddDays(i))
                   Next
                   ' Only b gets a file of the same name under enc.
                   File.WriteAllText("records/enc/" & names(0), "")
                   Dim files = New DirectoryInfo("records").GetFiles()
                   Dim a = names(1), b = names(0), c = names(2)
                   Assert.Equal({a, c, b}, Sorted(10, files))
                   Assert.Equal({b, c, a}, Sorted(11, files))
                   Assert.Equal({c, a, b}, Sorted(20, files))
                   Assert.Equal({b, a, c}, Sorted(21, files))
                   Assert.Equal({a, b, c}, Sorted(30, files))
                   Assert.Equal({c, b, a}, Sorted(31, files))
                   Assert.Equal({b, a, c}, Sorted(40, files))
                   Assert.Equal({c, a, b}, Sorted(41, files))
                   Assert.Equal({a, c, b}, Sorted(51, files))
                   Assert.Equal({a, b, c}, Sorted(0, files))
               End Sub)
    End Sub
End Class
