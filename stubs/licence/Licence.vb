' STAND-IN for the licence server of A Real Budget (the real one can't be had). The build puts it
' beside the program as "A Real Budget Licence.exe" (target BuildStandIns in src/ARealBudget.vbproj);
' the program's side (src/C_DNA_Codes.vb) runs it once a request:
'     "A Real Budget Licence.exe" status|activate <product> <machine> [<code>]
' and reads back the lines "state=evaluation|expired", "expires=yyyy-MM-dd" and, for activate,
' "code=refused".
' It keeps one evaluation record per product and machine in its record file (arealbudget-licence-standin/records.txt in the user's local application data): the first
' request starts a 30-day evaluation on that day. It refuses every activation code; nothing here can
' activate the program.
Imports System
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO

Module M_Licence

    Private Const miEVALUATION_DAYS As Integer = 30

    Function Main(ByVal Args() As String) As Integer
        If Args.Length < 3 OrElse (Args(0) <> "status" AndAlso Args(0) <> "activate") Then
            Console.Error.WriteLine("usage: status|activate <product> <machine> [<code>]")
            Return 2
        End If

        Dim ltFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                                            "arealbudget-licence-standin", "records.txt")

        ' One line a record: product|machine=yyyy-MM-dd (the evaluation's first day)
        Dim loRecords As New Dictionary(Of String, String)
        If File.Exists(ltFile) Then
            For Each ltLine As String In File.ReadAllLines(ltFile)
                Dim liEq As Integer = ltLine.LastIndexOf("="c)
                If liEq > 0 Then loRecords(ltLine.Substring(0, liEq)) = ltLine.Substring(liEq + 1)
            Next
        End If

        Dim ltKey As String = Args(1) & "|" & Args(2)
        Dim ldToday As Date = Date.Today
        If Not loRecords.ContainsKey(ltKey) Then
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(ltFile)))
            File.AppendAllText(ltFile, ltKey & "=" & ldToday.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & Environment.NewLine)
            loRecords(ltKey) = ldToday.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        End If

        Dim ldExpires As Date = Date.ParseExact(loRecords(ltKey), "yyyy-MM-dd", CultureInfo.InvariantCulture).AddDays(miEVALUATION_DAYS)
        Console.WriteLine("state=" & If(ldToday <= ldExpires, "evaluation", "expired"))
        Console.WriteLine("expires=" & ldExpires.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
        If Args(0) = "activate" Then
            Console.WriteLine("code=refused")
        End If
        Return 0
    End Function

End Module
