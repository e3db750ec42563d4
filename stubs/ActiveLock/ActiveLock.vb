' Stand-in for the ActiveLock licence component (activelock1884.ActiveLock), which cannot be had here. Created
' through its ProgId, it keeps the first-run date (for UsedDays and LastRunDate) and always refuses: RegisteredUser
' is False, Register raises Registration with WasSuccessful False, Reset and Transfer leave it unregistered.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports activelock1884

<ProgId("activelock1884.ActiveLock")>
<ClassInterface(ClassInterfaceType.None)>
Public Class ActiveLockStandIn
    Implements activelock1884.ActiveLock

    Public Event Registration As __ActiveLock_RegistrationEventHandler Implements __ActiveLock_Event.Registration
    Public Event Transference As __ActiveLock_TransferenceEventHandler Implements __ActiveLock_Event.Transference
    Public Event InvalidDate As __ActiveLock_InvalidDateEventHandler Implements __ActiveLock_Event.InvalidDate

    Public Property EncKey As String Implements _ActiveLock.EncKey
    Public Property RegistryName As String Implements _ActiveLock.RegistryName
    Public Property RegCounterKey As String Implements _ActiveLock.RegCounterKey
    Public Property RegLiberationKey As String Implements _ActiveLock.RegLiberationKey
    Public Property RegLastRunDateKey As String Implements _ActiveLock.RegLastRunDateKey
    Public Property RegInitialRunDateKey As String Implements _ActiveLock.RegInitialRunDateKey
    Public Property RegRandomKey As String Implements _ActiveLock.RegRandomKey
    Public Property HashAlgorithm As THastType Implements _ActiveLock.HashAlgorithm
    ''' <summary>
    ''' This stub drops the key it is given, so setting it never changes RegisteredUser. ActiveLock
    ''' checks a stored liberation key instead.
    ''' </summary>
    Public WriteOnly Property LiberationKey As String Implements _ActiveLock.LiberationKey
        Set(value As String)
        End Set
    End Property
    Public Property LockToComputerName As Boolean Implements _ActiveLock.LockToComputerName
    Public Property LockToHardDrive As Boolean Implements _ActiveLock.LockToHardDrive
    Public Property LockToWindowsSerial As Boolean Implements _ActiveLock.LockToWindowsSerial
    Public Property LockToRandomNumber As Boolean Implements _ActiveLock.LockToRandomNumber
    Public Property LockToMACAddress As Boolean Implements _ActiveLock.LockToMACAddress
    Public Property UseDataLock As Boolean Implements _ActiveLock.UseDataLock
    Public Property RegistryHive As String Implements _ActiveLock.RegistryHive
    Public Property RegistryKey As String Implements _ActiveLock.RegistryKey
    Public Property RegistryPath As String Implements _ActiveLock.RegistryPath
    Public Property SoftwareName As String = "" Implements _ActiveLock.SoftwareName
    Public Property SoftwarePassword As String Implements _ActiveLock.SoftwarePassword
    Public Property LockToCustomString As String Implements _ActiveLock.LockToCustomString
    Public Property LiberationKeyLength As Short = 16 Implements _ActiveLock.LiberationKeyLength
    Public Property SoftwareCodeLength As Short = 16 Implements _ActiveLock.SoftwareCodeLength

    ''' <summary>A code made from the software name and this machine's name.</summary>
    Public ReadOnly Property SoftwareCode As String Implements _ActiveLock.SoftwareCode
        Get
            ' None of the LockTo settings affect this stub's code, which hashes only the software
            ' name and machine name. ActiveLock builds the code from the selected lock options.
            Using h As SHA1 = SHA1.Create()
                Dim hex As String = BitConverter.ToString(h.ComputeHash(Encoding.UTF8.GetBytes(SoftwareName & "|" & Environment.MachineName))).Replace("-", "")
                Return hex.Substring(0, Math.Min(CInt(SoftwareCodeLength), hex.Length))
            End Using
        End Get
    End Property

    Public ReadOnly Property Counter As Integer Implements _ActiveLock.Counter
        Get
            Return UsedDays
        End Get
    End Property

    Public ReadOnly Property UsedDays As Integer Implements _ActiveLock.UsedDays
        Get
            Return CInt((DateTime.Today - FirstRun()).TotalDays)
        End Get
    End Property

    Public ReadOnly Property RegisteredUser As Boolean Implements _ActiveLock.RegisteredUser
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property LastRunDate As DateTime Implements _ActiveLock.LastRunDate
        Get
            Return FirstRun().Date.AddDays(UsedDays)
        End Get
    End Property

    ''' <summary>The date of the first run for this software name, kept in a file of the user's application data.</summary>
    Private Function FirstRun() As DateTime
        Dim dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "activelock")
        Dim file As String = Path.Combine(dir, SoftwareCode & ".firstrun")
        If Not System.IO.File.Exists(file) Then
            Directory.CreateDirectory(dir)
            System.IO.File.WriteAllText(file, DateTime.Today.ToString("yyyy-MM-dd"))
        End If
        Return DateTime.ParseExact(System.IO.File.ReadAllText(file).Trim(), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Sub Reset() Implements _ActiveLock.Reset
    End Sub

    Public Sub Transfer(ByRef OtherSoftwareCode As String) Implements _ActiveLock.Transfer
        RaiseEvent Transference(False, OtherSoftwareCode)
    End Sub

    Public Sub Register(ByRef LiberationKey As String) Implements _ActiveLock.Register
        RaiseEvent Registration(False)
    End Sub

    Public Sub About() Implements _ActiveLock.About
    End Sub
End Class
