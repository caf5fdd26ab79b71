Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Helpers shared by the library and the program: the connection string every data call uses, row
''' to object mapping, the two-way encoding of stored passwords, connection strings and settings,
''' the image, file-name and temp-folder helpers, and the opening of a file or address.
''' </summary>
Public Module Utils

    Public Delegate Sub showWFDelegate(caption As String)
    Public Delegate Sub closeWFDelegate()
    Public Delegate Sub RefreshBookingByID(JobId As Integer)
    Public Delegate Sub methodVoidWithoutArgs()

    Public Enum FileSizeType
        MB
    End Enum

    ''' <summary>
    ''' Handed to every SqlHelper call. GlobalApp.ActiveConnection sets it.
    ''' </summary>
    Public Property ConnectionString As String = ""

    Public ReadOnly Property AppName As String
        Get
            Return Application.ProductName
        End Get
    End Property

    ''' <summary>
    ''' Copies each column of the row into the writable property of the same name (case ignored).
    ''' NULL columns and columns without a property leave the property as it was.
    ''' </summary>
    Public Sub MapRow2Object(Of T)(obj As T, row As DataRow)
        If obj Is Nothing OrElse row Is Nothing Then Return
        For Each col As DataColumn In row.Table.Columns
            Dim value As Object = row(col)
            If value Is DBNull.Value Then Continue For
            Dim prop As PropertyInfo = obj.GetType().GetProperty(col.ColumnName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If prop Is Nothing OrElse Not prop.CanWrite OrElse prop.GetIndexParameters().Length > 0 Then Continue For
            Dim target As Type = If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType)
            If Not target.IsInstanceOfType(value) Then
                If target.IsEnum Then
                    value = [Enum].ToObject(target, value)
                Else
                    value = Convert.ChangeType(value, target)
                End If
            End If
            prop.SetValue(obj, value, Nothing)
        Next
    End Sub

#Region "Encoding of stored values"

    ' AES-128 (CBC) with a fixed key and IV taken from a hash of this library's own phrase, so the
    ' same text always gives the same Base64 string (the password form compares encoded values).
    Private Function CreateCipher() As Aes
        Dim seed As Byte()
        Using sha As SHA256 = SHA256.Create()
            seed = sha.ComputeHash(Encoding.UTF8.GetBytes("Aldatec.Library.Utils.128Bit"))
        End Using
        Dim cipher As Aes = Aes.Create()
        cipher.KeySize = 128
        cipher.Key = seed.Take(16).ToArray()
        cipher.IV = seed.Skip(16).Take(16).ToArray()
        Return cipher
    End Function

    Public Function EncryptString128Bit(plainText As String) As String
        If String.IsNullOrEmpty(plainText) Then Return plainText
        Using cipher As Aes = CreateCipher(), enc As ICryptoTransform = cipher.CreateEncryptor()
            Dim data As Byte() = Encoding.UTF8.GetBytes(plainText)
            Return Convert.ToBase64String(enc.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    ''' <summary>
    ''' Throws when the text is not a value EncryptString128Bit produced.
    ''' </summary>
    Public Function DecryptString128Bit(encryptedText As String) As String
        If String.IsNullOrEmpty(encryptedText) Then Return encryptedText
        Using cipher As Aes = CreateCipher(), dec As ICryptoTransform = cipher.CreateDecryptor()
            Dim data As Byte() = Convert.FromBase64String(encryptedText.Trim())
            Return Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    ''' <summary>
    ''' Stored passwords that are encoded carry the "!=!enc!=!" prefix in front of the Base64 text.
    ''' </summary>
    Public Function IsEncrypted(value As String) As Boolean
        Return value IsNot Nothing AndAlso value.StartsWith("!=!enc!=!", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Base64 of the HMAC-SHA256 of the UTF-8 message under the UTF-8 secret.
    ''' </summary>
    Public Function HMACSHA256(message As String, secret As String) As String
        Using mac As New System.Security.Cryptography.HMACSHA256(Encoding.UTF8.GetBytes(secret))
            Return Convert.ToBase64String(mac.ComputeHash(Encoding.UTF8.GetBytes(message)))
        End Using
    End Function

#End Region

    ''' <summary>
    ''' One address, untrimmed: spaces make it invalid.
    ''' </summary>
    Public Function isEmailValid(email As String) As Boolean
        If email Is Nothing Then Return False
        Return Regex.IsMatch(email, "^[^@\s;,<>()]+@[^@\s;,<>()]+\.[^@\s;,<>().]+$")
    End Function

#Region "Images"

    Public Function ConvertBytes2Image(bytes As Byte()) As Image
        If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
        Using ms As New MemoryStream(bytes)
            Using img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Using
    End Function

    Public Function convertBased642Image(base64 As String) As Image
        If String.IsNullOrEmpty(base64) Then Return Nothing
        Return ConvertBytes2Image(Convert.FromBase64String(base64))
    End Function

    ''' <summary>
    ''' With preserveAspectRatio the image is scaled to fit inside size, keeping its proportions.
    ''' </summary>
    Public Function ResizeImage(img As Image, size As Size, Optional preserveAspectRatio As Boolean = True) As Image
        Dim w As Integer = size.Width, h As Integer = size.Height
        If preserveAspectRatio Then
            Dim ratio As Double = Math.Min(size.Width / img.Width, size.Height / img.Height)
            w = Math.Max(1, CInt(img.Width * ratio))
            h = Math.Max(1, CInt(img.Height * ratio))
        End If
        Dim bmp As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(img, 0, 0, w, h)
        End Using
        Return bmp
    End Function

#End Region

#Region "Files and folders"

    Public Function getAppPath() As String
        Return Application.StartupPath
    End Function

    ''' <summary>
    ''' The TMP folder under the program's folder, created when missing.
    ''' </summary>
    Public Function getTMPFolder() As String
        Dim folder As String = Path.Combine(getAppPath(), "TMP")
        If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Function generateUniqueFileName() As String
        Return Guid.NewGuid().ToString("N")
    End Function

    Public Function MakeSureFileNameIsValid(fileName As String, replacement As String) As String
        For Each c As Char In Path.GetInvalidFileNameChars()
            fileName = fileName.Replace(c.ToString(), replacement)
        Next
        Return fileName
    End Function

    ''' <summary>
    ''' Adds " (1)", " (2)", ... before the extension until no such file is in the folder. Returns
    ''' the full path, or only the file name when returnFullPath is False.
    ''' </summary>
    Public Function EnsureFileNameDoesNotExist(folder As String, fileName As String, returnFullPath As Boolean) As String
        Dim name As String = Path.GetFileNameWithoutExtension(fileName)
        Dim ext As String = Path.GetExtension(fileName)
        Dim candidate As String = Path.GetFileName(fileName)
        Dim n As Integer = 0
        While File.Exists(Path.Combine(folder, candidate))
            n += 1
            candidate = String.Format("{0} ({1}){2}", name, n, ext)
        End While
        Return If(returnFullPath, Path.Combine(folder, candidate), candidate)
    End Function

    ''' <summary>
    ''' Opens a file or a web address with the system's default program. Where shell execution is
    ''' not available (Mono), xdg-open is started with it; whether the desktop then has a program
    ''' for it is the desktop's part and is not checked.
    ''' </summary>
    Public Sub OpenWithDefaultProgram(fileOrAddress As String)
        Try
            Process.Start(fileOrAddress)
        Catch ex As ComponentModel.Win32Exception
            Process.Start(New ProcessStartInfo("xdg-open", """" & fileOrAddress & """") With {.UseShellExecute = False})
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' An appSettings value of the program's config file; empty when the key is missing.
    ''' </summary>
    Public Function ReadConfig(key As String) As String
        Return If(System.Configuration.ConfigurationManager.AppSettings(key), "")
    End Function

    Public Function LoadHTML(url As String) As String
        Using client As New Net.WebClient()
            client.Encoding = Encoding.UTF8
            Return client.DownloadString(url)
        End Using
    End Function

End Module
