''' <summary>
''' The running CorelDRAW, made once for the whole program, and what every window shares.
''' </summary>
Module a
    Public z As CorelDRAW.Application = CreateObject("CorelDRAW.Application")
    ' The other names the files use for the same Application.
    Public c_App As CorelDRAW.Application = z
    Public CorelApp As CorelDRAW.Application = z
    Public objApp As CorelDRAW.Application = z
    Public VG As CorelDRAW.Application = z
    Public vgapp As CorelDRAW.Application = z
    Public exd As CorelDRAW.Application = z
    Public iApp As CorelDRAW.Application = z
    Public app As CorelDRAW.Application = z
    Public MainApplication As CorelDRAW.Application = z
    Public theAPP As CorelDRAW.Application = z
    Public moApp As CorelDRAW.Application = z

    ''' <summary>
    ''' The working unit: it starts as the document's and follows the rulers once the main window
    ''' has loaded.
    ''' </summary>
    Public ab As CorelDRAW.cdrUnit = z.ActiveDocument.Unit

    ''' <summary>
    ''' Lets digits, the decimal separator, the minus sign and Backspace through; every other key
    ''' is marked handled, so the box never sees it.
    ''' </summary>
    Public Sub Rakam(ByVal box As Control, ByVal e As KeyPressEventArgs)
        Dim sep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = sep OrElse e.KeyChar = "-"c OrElse e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>The working unit under the names the module template and the fill tool read.</summary>
    Public ReadOnly Property Active_unit As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
    End Property

    Public ReadOnly Property DefaultUnits As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
    End Property

    ''' <summary>
    ''' The registration check. No key is registered with this build, so it answers unregistered and
    ''' the tools work as the unregistered program does.
    ''' </summary>
    Public Function yj() As Boolean
        Return False
    End Function

    Public Function WarningShown() As Boolean
        Return yj()
    End Function

    ''' <summary>
    ''' Reads a number as the settings files store it (a point before the decimals) into the text the
    ''' current culture reads; ag is its inverse.
    ''' </summary>
    Public Function af(ByVal stored As String) As String
        Return stored.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

    ''' <summary>Writes a number in the current culture's text as the settings files store it.</summary>
    Public Function ag(ByVal value As String) As String
        Return value.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
    End Function

    ''' <summary>Names the files give the working unit: each reads and writes ab.</summary>
    Public Property MYUNIT As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
        Set(ByVal value As CorelDRAW.cdrUnit)
            ab = value
        End Set
    End Property
    ''' <summary>The working unit under the name the shape-panel settings read.</summary>
    Public Property unitName As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
        Set(ByVal value As CorelDRAW.cdrUnit)
            ab = value
        End Set
    End Property
    ''' <summary>The working unit under the name the strip-unrolling window sets and reads.</summary>
    Public Property ldk As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
        Set(ByVal value As CorelDRAW.cdrUnit)
            ab = value
        End Set
    End Property
    Public Property mUnitCustom As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
        Set(ByVal value As CorelDRAW.cdrUnit)
            ab = value
        End Set
    End Property

    ''' <summary>The stored-number reader under the hole options' name.</summary>
    Public Function s2s(ByVal s As String) As String
        Return af(s)
    End Function
    ' The same reader, writer and key filter under frmEdit's names.
    Public _Def As Func(Of String, String) = AddressOf s2s
    Public _ToString As Func(Of String, String) = AddressOf ag
    Public _KpNum As Action(Of Control, KeyPressEventArgs) = AddressOf Rakam
    ''' <summary>The working unit under the name the laser settings write with.</summary>
    Public ReadOnly Property DefaultUnit As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
    End Property
    ''' <summary>The working unit under the name the blend fill reads.</summary>
    Public ReadOnly Property mainValue As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
    End Property
    ''' <summary>The working unit under the name the spiral fill reads.</summary>
    Public Property UserUnit As CorelDRAW.cdrUnit
        Get
            Return ab
        End Get
        Set(ByVal value As CorelDRAW.cdrUnit)
            ab = value
        End Set
    End Property
End Module
