' Stand-in for the board's device library (a Windows DLL) and for the PowerPC board behind it, a
' device that is not to be had here. Installed boards come from the setting AP74X_BOARDS (board
' numbers 0-15 separated by commas, default 0); each board has its own memory of 32-bit words.
' SAP74X_Run starts the sample's PPC program, which reacts at once to what the host writes.
Friend Module AP74X
	Private Class Board
		Public Memory As New Dictionary(Of Integer, Integer)
		Public Loaded, Running As Boolean
	End Class
	'
	'  サンプルプログラムのアドレスマップ（ＰＰＣ上のアドレス）
	'
	Const InitEnd As Integer = &H91000000
	Const strb As Integer = &H91000004
	Const ack As Integer = &H91000008
	Const length As Integer = &H9100000C
	Const answer As Integer = &H91000010
	Const vct1 As Integer = &H91000014
	Const vct2 As Integer = &H91000414
	Dim Boards As Dictionary(Of Short, Board)
	Dim Current As Board

	Public Function AP74X_OpenDevice() As Short
		Dim Setting As String = Environment.GetEnvironmentVariable("AP74X_BOARDS")
		If Setting Is Nothing Then Setting = "0"
		Boards = New Dictionary(Of Short, Board)
		Current = Nothing
		For Each Item As String In Setting.Split(","c)
			If Item.Trim() <> "" Then Boards(CShort(Item)) = New Board
		Next
		If Boards.Count > 0 Then Return 0
		Boards = Nothing
		Return 1
	End Function

	Public Function AP74X_Valid(ByVal Bd As Short) As Short
		If Boards IsNot Nothing AndAlso Boards.ContainsKey(Bd) Then Return 1
		Return 0
	End Function

	Public Sub AP74X_SelBd(ByVal Bd As Short)
		If AP74X_Valid(Bd) <> 0 Then Current = Boards(Bd)
	End Sub

	Public Sub AP74X_CloseDevice()
		Boards = Nothing
		Current = Nothing
	End Sub

	Public Function SAP74X_ResetBd() As Integer
		If Current Is Nothing Then Return 1
		Current.Memory.Clear()
		Current.Loaded = False
		Current.Running = False
		Return 0
	End Function

	Public Function SAP74X_Load(ByVal FileName As String) As Integer
		If Current Is Nothing OrElse Not IO.File.Exists(FileName) Then Return 1
		Dim Data() As Byte = IO.File.ReadAllBytes(FileName)
		' Only the ELF signature in the first four bytes is checked, and nothing from the file
		' reaches board memory, unlike the real library, which loads the program onto the board.
		' Loaded only lets SAP74X_Run start the built-in dot-product routine.
		If Data.Length < 4 OrElse Data(0) <> &H7F OrElse Text.Encoding.ASCII.GetString(Data, 1, 3) <> "ELF" Then Return 1
		Current.Loaded = True
		Return 0
	End Function

	Public Sub SAP74X_Run()
		If Current Is Nothing OrElse Not Current.Loaded Then Exit Sub
		Current.Running = True
		Current.Memory(InitEnd) = 1
	End Sub

	Public Function SAP74X_PutMem(ByVal Address As Integer, ByVal Data As Integer, ByVal Mode As Integer) As Integer
		If Current Is Nothing Then Return 1
		Current.Memory(Address) = Data
		If Not Current.Running OrElse Address <> strb Then Return 0
		'
		'  ＰＰＣ側：ストローブを受けて内積を計算し、アックを返す
		'
		If Data = 1 Then
			Dim Sum, Element1, Element2 As Single
			Dim Count As Integer
			SAP74X_GetMem(length, Count)
			For i As Integer = 0 To Count - 1
				SAP74X_GetMem(vct1 + i * 4, Element1)
				SAP74X_GetMem(vct2 + i * 4, Element2)
				Sum += Element1 * Element2
			Next
			SAP74X_PutMem(answer, Sum, Mode)
			Current.Memory(ack) = 1
		ElseIf Data = 0 Then
			Current.Memory(ack) = 0
		End If
		Return 0
	End Function

	Public Function SAP74X_PutMem(ByVal Address As Integer, ByVal Data As Single, ByVal Mode As Integer) As Integer
		Return SAP74X_PutMem(Address, BitConverter.ToInt32(BitConverter.GetBytes(Data), 0), Mode)
	End Function

	Public Sub SAP74X_GetMem(ByVal Address As Integer, ByRef Data As Integer)
		If Current IsNot Nothing Then Current.Memory.TryGetValue(Address, Data)
	End Sub

	Public Sub SAP74X_GetMem(ByVal Address As Integer, ByRef Data As Single)
		Dim Bits As Integer
		SAP74X_GetMem(Address, Bits)
		Data = BitConverter.ToSingle(BitConverter.GetBytes(Bits), 0)
	End Sub
End Module
