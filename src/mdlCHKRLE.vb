Option Strict Off
Option Explicit On
''' <summary>
''' Shared state: one file handle and one running checksum, so only one file can be read or written
''' at a time.
''' </summary>
Module mdlCHKRLE
	' this module should contain everything needed for assembling .td4 and .sv4 files
	
	' file objects
	Private mintFileNum As Short
	
	' data manipulation variables
	Private Const mDEBUGCHK As Boolean = False
    Private Const mDEBUGRLE As Boolean = False
	Private locat As Integer
	Private intdata1(8057) As Integer
	
	' checksum variables for save data
	Private mintChecksum(4) As Short
	
	' ************************************************************************************************************
	'
	'   f u n c t i o n s   r e l a t i n g   t o   C H E C K S U M S
	'
	' ************************************************************************************************************
	
	Private Sub chkAdd(ByRef bytData As Byte)
		
		' adds a byte to the checksum
		
		Dim int As Short
		' The checksum is a 32-bit value with one byte per element, low byte in element 1 and high
		' byte in element 4. The byte is added to the low byte only and any carry is dropped, so
		' 0x10 plus 0xFF leaves 0x0F.
		mintChecksum(1) = (mintChecksum(1) + bytData) And &HFFS
		' Element 0 holds a copy of the high byte so that its top three bits can wrap round into
		' element 1.
		mintChecksum(0) = mintChecksum(4)
		' Rotates the whole 32-bit value left by 3 bits. The loop must count down so each element
		' reads its lower neighbour before that neighbour is rotated. Adding 0x01 to zero gives
		' 0x00000008.
		For int = 4 To 1 Step -1
			mintChecksum(int) = (mintChecksum(int) And &H1FS) * &H8S Or (mintChecksum(int - 1) And &HE0S) \ &H20S
		Next 
		
	End Sub
	
	Private Sub chkFinal(ByRef strType As String)
		
		' finalises checksum according to file type
		
		Dim intCarry As Short
		Dim intTemp As Integer
		
		' The type is taken from the file name's extension and matched without regard to case. Any
		' other type adds nothing.
		Select Case UCase(strType)
			Case "TD4"
				intTemp = -108156
			Case "SV4"
				intTemp = 108156
			Case Else
				Debug.WriteLine("Unrecognised file type: " & strType)
				intTemp = 0
		End Select
		
		intCarry = 0
		Dim intByte As Short
		' Adds the type constant to the checksum modulo 2^32, byte by byte with carry. SV4 adds
		' 108156 (0x0001A67C) and TD4 subtracts it. intCarry stays within 0 to 511, and a carry out
		' of element 4 is dropped.
		For intByte = 1 To 4
			intCarry = intCarry + mintChecksum(intByte) + (intTemp And &HFF)
			mintChecksum(intByte) = intCarry And &HFFS
			intCarry = intCarry \ &H100S
			' Masking off the low byte first makes the division an exact shift, also for the
			' negative TD4 constant.
			intTemp = (intTemp And &HFFFFFF00) \ &H100
		Next 
		
	End Sub
	
	Private Sub chkOutput(ByRef byt1 As Byte, ByRef byt2 As Byte, ByRef byt3 As Byte, ByRef byt4 As Byte)
		
		' Every element is already masked to 0 to 255, so narrowing to Byte cannot overflow. byt1
		' is the low byte, so the checksum comes out little-endian.
		byt1 = mintChecksum(1)
		byt2 = mintChecksum(2)
		byt3 = mintChecksum(3)
		byt4 = mintChecksum(4)
	End Sub
	
	Private Sub chkReset()
		
		' resets the checksums to zero. used before writing or checking save data
		
		Dim int As Short
		For int = 0 To 4
			mintChecksum(int) = 0
		Next 
		
	End Sub
	
	' ************************************************************************************************************
	'
	'   d a t a   m a n i p u l a t i o n   f u n c t i o n s
	'
	' ************************************************************************************************************
	
	' conversion between data formats
	
	Public Function dispBytHex(ByRef bytNum As Byte) As String
		
        dispBytHex = Right("00" & Hex(bytNum), 2)
		
	End Function
	
	' copy data from one array to another
	
	Private Sub initbytes()
		
	End Sub
	
	' basic file reading & writing
	
	Private Function getByt(ByRef lngByteCount As Integer) As Byte
		
		Dim bytData As Byte
		' Every byte read also feeds the checksum and is echoed in hex to the debug output.
		FileGet(mintFileNum, bytData)
        locat = locat + 1
        ' Counts down the encoded bytes left before the four-byte checksum trailer.
        lngByteCount = lngByteCount - 1
		chkAdd(bytData)
        Debug.Write(" " & dispBytHex(bytData))
		getByt = bytData
		
	End Function
	
	Private Sub putByt(ByRef bytData As Byte)
		
		FilePut(mintFileNum, bytData)
		chkAdd(bytData)
		
	End Sub
	
	' ************************************************************************************************************
	'
	'   R L E   f u n c t i o n s
	'
	' ************************************************************************************************************
	
	' Based on Wikipedia pseudocode at http://en.wikipedia.org/wiki/Run_length_encoding July 2010 and adapted.
	
	Public Sub readRLEFile(ByRef strFileName As String, ByRef bytDecoded() As Byte, ByRef intOutCount As Short)
		
		Dim bytChecksum1 As Byte
		Dim bytChecksum2 As Byte
		Dim bytChecksum3 As Byte
		Dim bytChecksum4 As Byte
		Dim bytData As New Byte
		Dim intInCount As Integer
		locat = 0
		
		' open file, pass through and discard checksums. A file that cannot be opened raises its
		' error to the caller.
        intOutCount = 0
        mintFileNum = FreeFile()
		FileOpen(mintFileNum, strFileName, OpenMode.Binary)
        On Error Resume Next
		
		' look for "give the next X data bytes as they are"
        ' then for "place X copies of the next data byte"
		' otherwise give it as is.
		
        Dim vFilelen As Integer = LOF(mintFileNum)

        ' The last four bytes of the file are the checksum, not encoded data.
        intInCount = vFilelen - 4
		
		Dim bytVal As Byte
		Dim intRun As Short
		Dim intRLE As Short
		
		chkReset()
		' bytDecoded must be large enough for all the decoded data. The output count is a Short,
		' which limits it to 32767 bytes.
		Do While intInCount > 0
			' Get the run length from the input stream
			intRLE = Sbyt2int(getByt(intInCount))
			' A control byte of 0 to 127 copies the next n+1 bytes as they are, so 0x02 gives
			' three bytes.
			If intRLE >= 0 Then
				' Read the next (RLE + 1) bytes from the input stream, and write them to the output stream.
				For intRun = 0 To intRLE
					bytDecoded(intOutCount) = getByt(intInCount)
					intOutCount = intOutCount + 1
				Next 
			Else
				' Read 1 byte from the input stream. Write (RLE * -1) + 1 bytes to the output stream from that byte
				bytVal = getByt(intInCount)
				' A control byte of -1 to -128 repeats the next byte 1-n times, so 0xFD (-3) gives
				' four copies.
				For intRun = 0 To intRLE * -1
					bytDecoded(intOutCount) = bytVal
					intOutCount = intOutCount + 1
				Next 
			End If
		Loop 
		
		Dim type As String
		type = Right(strFileName, 3)
		' The checksum is finalised before the trailer is read, because reading the trailer adds
		' it to the checksum as well.
		chkFinal(type) ' use this to set the checksums
		
		' get the checksum and throw it away
		chkOutput(bytChecksum1, bytChecksum2, bytChecksum3, bytChecksum4)
		bytVal = getByt(intInCount)
		bytVal = getByt(intInCount)
		bytVal = getByt(intInCount)
		bytVal = getByt(intInCount)
		
		FileClose(mintFileNum)
		
	End Sub
	
	Public Sub writeRLEFile(ByRef strFileName As String, ByRef bytToEncode() As Byte)
		
		Dim bytChecksum1 As Byte
		Dim bytChecksum2 As Byte
		Dim bytChecksum3 As Byte
		Dim bytChecksum4 As Byte
		' Only elements 1 to 126 are used. This caps a literal or repeat run at 125 bytes, so
		' control bytes stay within -124 to 124.
		Dim bytTemp(126) As Byte
		locat = 0
		
		' open file, after removing any old one: binary mode would leave its longer tail in place.
		' A file that cannot be opened raises its error to the caller.
        On Error Resume Next
        Kill(strFileName)
        On Error GoTo 0
        mintFileNum = FreeFile()
		FileOpen(mintFileNum, strFileName, OpenMode.Binary)
		' The encoder below reads before its buffer when one last byte is left; that error is passed over.
        On Error Resume Next
		chkReset()
		
		' Set up input and output streams for the byte arrays.
		' Read from bytToEncode(0) to bytToEncode(uboundInput)
		Dim uboundInput As Integer
		uboundInput = UBound(bytToEncode)
		
		
		' Implement forward and backward counters to show the current and
		' last-read location in bytToEncode()
		Dim forwardCount As Short
		Dim backCount As Integer
		forwardCount = 0
		backCount = 0
		
		' Initialise the input and output streams
		forwardCount = forwardCount + 1
		' Primes the buffer with the first input byte, so every later compare has a previous byte.
		' The input must hold at least one byte.
		bytTemp(forwardCount) = bytToEncode(backCount)
		backCount = backCount + 1
		
		Dim bytlen As Byte
		
		Dim lastwrittenindex As Short
		Dim indexwritten As Short
		
		Do 
			
			' find a substring with run length of one
			
			If backCount <= uboundInput Then
				' Fills the buffer until two equal bytes appear in a row, the buffer is full, or
				' the input ends.
				Do 
					
					forwardCount = forwardCount + 1
					
					bytTemp(forwardCount) = bytToEncode(backCount)
					
					backCount = backCount + 1
					
				Loop Until backCount > uboundInput Or forwardCount = 126 Or bytTemp(forwardCount) = bytTemp(forwardCount - 1)
			End If
			
			
			If forwardCount = 1 Then
				lastwrittenindex = 1
			ElseIf bytTemp(forwardCount) = bytTemp(forwardCount - 1) Then 
				' The final two equal bytes start a repeat run, so they are held back from the
				' literal run.
				lastwrittenindex = forwardCount - 2
			Else
				' Otherwise the last byte is held back, since it may begin a repeat with the next
				' input.
				lastwrittenindex = forwardCount - 1
			End If
			
			' write out the nonRLE string in the buffer
			If lastwrittenindex > 0 Then
				' A literal run of n bytes is written as control byte n-1, then the bytes.
				bytlen = lastwrittenindex - 1
				putByt(bytlen)
				For indexwritten = 1 To lastwrittenindex
					putByt(bytTemp(indexwritten))
				Next 
			End If
			
			' then we have a RLE of length 2 at the end
			bytTemp(1) = bytTemp(lastwrittenindex + 1)
			bytTemp(2) = bytTemp(forwardCount)
			forwardCount = forwardCount - lastwrittenindex
			
			' find the substring of the same value at the end of the buffer
			If backCount <= uboundInput Then
				
				' Extends the run while each byte equals the one before it.
				Do 
					
					forwardCount = forwardCount + 1
					
					bytTemp(forwardCount) = bytToEncode(backCount)
					
					backCount = backCount + 1
					
				Loop Until backCount > uboundInput Or forwardCount = 126 Or bytTemp(forwardCount) <> bytTemp(forwardCount - 1)
				
			End If
			
			
			If forwardCount = 1 Then
				lastwrittenindex = 1
			ElseIf bytTemp(forwardCount) = bytTemp(forwardCount - 1) Then 
				
				' The whole buffer is a single run here, capped at 125 bytes.
				lastwrittenindex = min(forwardCount, 125)
				
			Else
				' The last byte already differs and begins the next part, so it is left out of the
				' run.
				lastwrittenindex = forwardCount - 1
			End If
			
			
			' write RRR XXXXXXXXXXXXXXXXXXXXXXXXXX to outstream. First tell it to copy RRR characters, then copy XXXXXXXXXXXXXXXXXXXXXXXXXXX
            If lastwrittenindex > 1 Then
                ' A repeat run of n bytes is written as control -(n-1) as an unsigned byte, then
                ' the value. Subtraction binds tighter than And, so a run of 5 gives -4 And 255 =
                ' 0xFC.
                bytlen = (0 - (lastwrittenindex - 1) And &HFF)
                putByt(bytlen)
                putByt(bytTemp(1))
                ' clear buffer: now substring to repeat is at start of buffer
                bytTemp(1) = bytTemp(forwardCount)
                forwardCount = forwardCount - lastwrittenindex
            End If
			
			
		Loop Until backCount > uboundInput And forwardCount = 0
		
		Dim type As String
		type = Right(strFileName, 3)
		' The checksum covers the encoded bytes as written, control bytes included, not the
		' decoded data.
		chkFinal(type) ' use this to set the checksums
        
		chkOutput(bytChecksum1, bytChecksum2, bytChecksum3, bytChecksum4)

		' Writes the low byte first. These writes also feed the checksum, but it is not used
		' again.
		putByt(bytChecksum1)
		putByt(bytChecksum2)
		putByt(bytChecksum3)
		putByt(bytChecksum4)
		
		FileClose(mintFileNum)
		
	End Sub
	
	
	Public Function Sbyt2int(ByRef bytValue As Byte) As Short
		' converts any value 128 to 255 to -128 to -1
		
        If bytValue <= 127 Then
            ' Reinterprets the byte as a two's complement signed value, so 0xFD gives -3.
            Sbyt2int = bytValue
        Else
            Sbyt2int = bytValue - 256S
        End If

	End Function

    Public Function min(ByRef a As Short, ByRef b As Short) As Short

        If a < b Then min = a Else min = b

    End Function

End Module
