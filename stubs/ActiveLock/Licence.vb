' Stand-in for the ActiveLock licensing library (a COM licence library with its key generator),
' which cannot be had here. It keeps a trial, makes the installation code a user sends to buy a
' key, and, with no key generator or licence server at hand, refuses every liberation key.

''' <summary>
''' The licence of one product on this machine. The trial runs TrialDays days from the first
''' start, whose date is kept in TrialFile under the user's local application data.
''' </summary>
Public Class Licence
    Public Const TrialDays As Integer = 30
    Private Const DateFormat As String = "yyyy-MM-dd"

    Private ReadOnly _softwareName As String

    Public Sub New(ByVal softwareName As String)
        _softwareName = softwareName
    End Sub

    Public ReadOnly Property TrialFile As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "ActiveLock", _softwareName & ".trial")
        End Get
    End Property

    ''' <summary>
    ''' Days left of the trial, between 0 and TrialDays. The first call on a machine records
    ''' today as the first start. A kept date that cannot be read throws.
    ''' </summary>
    Public Function TrialDaysLeft() As Integer
        Dim firstStart As Date = Date.Today
        If File.Exists(TrialFile) Then
            firstStart = Date.ParseExact(File.ReadAllText(TrialFile).Trim(), DateFormat, CultureInfo.InvariantCulture)
        Else
            Directory.CreateDirectory(Path.GetDirectoryName(TrialFile))
            File.WriteAllText(TrialFile, firstStart.ToString(DateFormat, CultureInfo.InvariantCulture))
        End If
        Return Math.Max(0, Math.Min(TrialDays, TrialDays - (Date.Today - firstStart).Days))
    End Function

    ''' <summary>
    ''' The code a user sends with the payment: a hash of this machine, the user and the product,
    ''' in five groups of four hexadecimal digits.
    ''' </summary>
    Public Function InstallationCode(ByVal userName As String) As String
        Using sha As Security.Cryptography.SHA1 = Security.Cryptography.SHA1.Create()
            Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName & "|" & userName & "|" & _softwareName))
            Dim hex As String = BitConverter.ToString(hash, 0, 10).Replace("-", "")
            Return String.Join("-", Enumerable.Range(0, 5).Select(Function(i) hex.Substring(i * 4, 4)))
        End Using
    End Function

    ''' <summary>
    ''' Checks a liberation key for the user. No key generator stands behind this stand-in, so
    ''' every key is refused.
    ''' </summary>
    Public Function Register(ByVal liberationKey As String, ByVal userName As String) As Boolean
        Return False
    End Function
End Class
