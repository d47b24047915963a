''' <summary>
''' dts is the record form dts1 under its older name: every caller of dts reaches the default
''' instance of dts1.
''' </summary>
Module dts_instance
    Public ReadOnly Property dts() As dts1
        Get
            Return My.Forms.dts1
        End Get
    End Property
End Module
