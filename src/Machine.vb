' Keeps the state of one machine on the SCADA screen: its lookup collections (periods, shifts,
' products, stoppage categories), the entries currently selected from them, counters and timing
' values, and the controls that show PLC and SCADA values side by side. Most properties just wrap
' a private field, but many setters also update the screen. Boolean LED setters switch a
' PictureBox between ImageRed and ImageGray. Switch-position setters turn a number into a
' collection entry and write "number - name" into a text box. Interval setters push their value
' into a timer. The controls, both images and the collections must be assigned before those
' setters run, because the setters use them directly.
Partial Public Class Machine

    Public ScadeTabPage As TabPage

    Public WithEvents MachineGrid As DataGridView
    '++++++Machine Variables+++++++++++++++++++++++++++++++++++++++++++++++++++++

#Region " Machine Class Variables "
    '++++++Variables+++++++++++++++++++++++++++++++
    Private QuantitySet As Boolean

    ''' <summary>
    ''' Backing field for Parent; it is stored and returned without any other effect.
    ''' </summary>
    Private mParent As Machines
    Public StopDemo As Boolean
    Public ShiftDemo As Boolean
    ''' <summary>
    ''' Its Interval is set through SCADARunInterval, and WithEvents lets Tick handlers bind with a
    ''' Handles clause.
    ''' </summary>
    Public WithEvents RunInterval As System.Windows.Forms.Timer
    ''' <summary>
    ''' Its Interval is set through SCADAStopInterval, and WithEvents lets Tick handlers bind with a
    ''' Handles clause.
    ''' </summary>
    Public WithEvents StopInterval As System.Windows.Forms.Timer

    ''' <summary>
    ''' Shared by every LED property below: ImageRed shows the on state and ImageGray the off state.
    ''' Both must be loaded before any LED setter runs, or the PictureBox is left without an image.
    ''' </summary>
    Public ImageRed As Bitmap
    Public ImageGray As Bitmap

    'SCADA LEDs for panel Change
    Public LEDPanelChange As PictureBox
    Public LEDStoppage As PictureBox
    Public LEDShiftChange As PictureBox
    Public LEDEnter As PictureBox
    ''' <summary>
    ''' These three flags are public, so writing them directly skips the image update that
    ''' PanelChangeLED, StoppageLED and ShiftChangeLED perform; go through the properties to keep
    ''' the LEDs in step.
    ''' </summary>
    Public mPanelChangeLED As Boolean
    Public mStoppageLED As Boolean
    Public mShiftChangeLED As Boolean

    Public LEDShiftChangeActive As PictureBox
    Public LEDStoppageActive As PictureBox
    Public LEDPacketReceivedFromPLC As PictureBox
    Public LEDPacketSendToPLC As PictureBox

    Public PLCPanelStatusGroupBox As GroupBox
    Dim lblPlc As Label
    Dim lblScada As Label
    ''Shift
    Public txtSiftPlc As TextBox
    ''' <summary>
    ''' WithEvents lets a TextChanged or similar handler react when SCADAShift or SCADAProduct
    ''' rewrites this box.
    ''' </summary>
    Public WithEvents txtSiftScada As System.Windows.Forms.TextBox
    ''Product
    Public txtProductPlc As TextBox
    Public WithEvents txtProductScada As System.Windows.Forms.TextBox
    ''Stoppage
    Public txtStoppageCategoryPlc As TextBox
    Public txtStoppageCategoryScada As TextBox
    Public txtStoppagePlc As TextBox
    Public txtStoppageScada As TextBox

    Dim lblSift As Label
    Dim lblProduct As Label
    Dim lblStoppageCategory As Label
    Dim lblStoppage As Label

    Public SCADAStatusGroupBox As GroupBox

    Dim lblCommand As Label
    Dim lblCommsTimerStatus As Label
    Dim lblCRCStatus As Label
    Dim lblPLCStatus As Label
    Public txtCommand As TextBox
    Public txtCommsTimerStatus As TextBox
    Public txtCRCStatus As TextBox
    Public txtPLCStatus As TextBox

    Public DebugGroupBox As GroupBox
    Public txtDebugInfo As RichTextBox

    Public mfrmScada As frmScada

    Public MachinePeriods As Periods
    Public MachineShifts As Shifts
    Public MachineProducts As Products
    Public MachineStoppageCategories As StoppageCategories

    Public CurrentPeriod As Period
    Public CurrentShift As Shift
    Public CurrentProduct As Product
    Public CurrentScadaStoppageCategory As StoppageCategory
    Public CurrentPLCStoppageCategory As StoppageCategory
    Public CurrentScadaStoppage As Stoppage
    Public CurrentPLCStoppage As Stoppage

    Public myBuffer() As Char

    Public MachineHeads As Integer
    Public MachineTails As Integer

    Public StartOFframe As Boolean
    Public SettleTime As Boolean

    Private StoppageInProgress As Boolean
    Public Countvalue As Single
    Public Stop_Run() As String


    Public CountLinkLoss As Integer

    Private thislocalDateFormat As String

    Public ShiftChangeoverNumber As Integer
    Public ShiftToChange As Boolean
    Public CounterSetByUser As Boolean
    Public CounterSetCount As Integer
    ''' <summary>
    ''' Integer store behind the Double CRCCount property, so any fraction assigned through the
    ''' property is rounded away.
    ''' </summary>
    Public mCRCCount As Integer
    Public ProductSetByUser As Boolean

    Public RFLossCount As Integer
    Public PowerLossCount As Integer

    Private mDebugInfo As String
    Private mCensorConstant As Double
    Private mMeasuringUnit As String
    Private mInQuantityField As String
    Private mInQuantityField2 As String
    Private mOutQuantityField As String
    Private mSCADARecover As Boolean
    Private mSCADAreboot As Boolean
    ''' <summary>
    ''' The PLC/SCADA shift, product, stoppage category and stoppage numbers are kept as Integer,
    ''' although their properties take and return Short.
    ''' </summary>
    Private mPLCShift As Integer
    Private mSCADAShift As Integer
    Private mPLCProduct As Integer
    Private mSCADAProduct As Integer
    Private mPLCStoppageCategory As Integer
    Private mSCADAStoppageCategory As Integer
    Private mPLCStoppage As Integer
    Private mSCADAStoppage As Integer

    Private mEnteredON As Boolean
    Private mMachineName As String
    Private mTachoOldValue As Single
    Private mTachoNewValue As Single
    Private mInputOldValue As Single
    Private mInputValue As Single
    Private mInputOldValue2 As Single
    Private mInputValue2 As Single
    Private mShiftChangeActive As Boolean
    Private mShiftChange As Date
    Private mShift As Date
    Private mNumberOfShifts As Short
    ''' <summary>
    ''' Per-shift string slots read and written by the indexed ShiftQuantity, ShiftInQuantity and
    ''' ShiftInQuantity2 properties; they must be dimensioned before any index is used.
    ''' </summary>
    Private mShiftQuantity() As String
    Private mShiftInQuantity() As String
    Private mShiftInQuantity2() As String
    Private mProductIndex As Integer
    ''' <summary>
    ''' Per-index flags behind StopDetected; same allocation rule as the shift arrays.
    ''' </summary>
    Private mStopDetected() As Boolean
    Private mNumberOfRealStoppages As Short
    Private mLEDStoppagePLC As Boolean
    Private mLEDShiftChangePLC As Boolean
    Private mRunDetected As Boolean
    Private mStoppage As Boolean
    Private mStartOfStoppageTime As Date
    Private mStartOFRunTime As Date
    Private mSCADALastRecord As Date
    Private mLastStoppageRunTime As Short
    Private mShiftTime As Short

    Private mPLCType As String

    Private mFstPass As Byte
    Private mSlaveNumber As Byte
    Private mThisCommand As String

    Private mResetEnterBit As Boolean

    Private mLockedStoppageTime As Date
    Private mLockTheStoppage As Boolean
    Private mNotNewDayShift As Boolean

    Private mRunStopSubExecuted As Boolean

    Private mPLCPowerUp As Boolean
    Private mPLCID As Short
    Private mGroupName As String
    Private mProductCode As String
    Private mGroupItemID As Integer
    Private mFirstScreenPass As Boolean

    Private mNumberOFPacketsTX As Short
    Private mNumberOFPacketsRX As Short

    Private mLinkLoss As Boolean
    Private mStartOfLinkLoss As Date
    Private mLinkLossTime As Short
    Private mSCADARunInterval As Integer
    Private mSCADAStopInterval As Integer
    Private mSCADARequestTime As Integer
    Private mNoData As Boolean
    Private mRecalcUndefined As Boolean
    Private mRecalcDate As Date
    Private mmyCurrentDate As Date
    Private mProductStart As Date
#End Region


#Region " Machine Class Properites "

    Public Property Parent() As Machines
        Get
            Return mParent
        End Get
        Set(ByVal Value As Machines)
            mParent = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting a Double stores an Integer using VB's round-half-to-even conversion: 2.5 stores 2,
    ''' 3.5 stores 4, 2.7 stores 3. Reading then returns the rounded value, and a value beyond
    ''' Integer range raises an overflow.
    ''' </summary>
    Public Property CRCCount() As Double
        Get
            Return mCRCCount
        End Get
        Set(ByVal Value As Double)
            mCRCCount = Value
            ' The status box always shows the stored, already rounded count, not the Double that
            ' was passed in.
            txtCRCStatus.Text = mCRCCount
        End Set
    End Property
    ''' <summary>
    ''' Assigning replaces the whole text of txtDebugInfo, so earlier content is lost unless the
    ''' caller appends to DebugInfo first.
    ''' </summary>
    Public Property DebugInfo() As String
        Get
            Return mDebugInfo
        End Get
        Set(ByVal Value As String)
            mDebugInfo = Value
            txtDebugInfo.Text = mDebugInfo
        End Set
    End Property
    Public Property CensorConstant() As Double
        Get
            Return mCensorConstant
        End Get
        Set(ByVal Value As Double)
            mCensorConstant = Value
        End Set
    End Property
    Public Property MeasuringUnit() As String
        Get
            MeasuringUnit = mMeasuringUnit
        End Get
        Set(ByVal Value As String)
            mMeasuringUnit = Value

        End Set
    End Property
    Public Property InQuantityField() As String
        Get
            InQuantityField = mInQuantityField
        End Get
        Set(ByVal Value As String)
            mInQuantityField = Value
        End Set
    End Property
    Public Property InQuantityField2() As String
        Get
            InQuantityField2 = mInQuantityField2
        End Get
        Set(ByVal Value As String)
            mInQuantityField2 = Value
        End Set
    End Property
    Public Property OutQuantityField() As String
        Get
            OutQuantityField = mOutQuantityField
        End Get
        Set(ByVal Value As String)
            mOutQuantityField = Value
        End Set
    End Property
    Public Property ProductStart() As Date
        Get
            Return mProductStart
        End Get
        Set(ByVal Value As Date)
            mProductStart = Value
        End Set
    End Property
    Public Property thisScadaForm() As frmScada
        Get
            Return mfrmScada
        End Get
        Set(ByVal Value As frmScada)
            mfrmScada = Value
        End Set
    End Property
    Public Property SCADARecover() As Boolean
        Get
            Return mSCADARecover
        End Get
        Set(ByVal Value As Boolean)
            mSCADARecover = Value
        End Set
    End Property
    Public Property SCADAreboot() As Boolean
        Get
            Return mSCADAreboot
        End Get
        Set(ByVal Value As Boolean)
            mSCADAreboot = Value
        End Set
    End Property

    ''' <summary>
    ''' The Short value is widened into an Integer field, so reading it back through this Short
    ''' getter never overflows.
    ''' </summary>
    Public Property PLCShift() As Short
        Get
            PLCShift = mPLCShift
        End Get
        Set(ByVal Value As Short)
            mPLCShift = Value
            Dim mShift As Shift
            ' Takes the first shift whose trimmed SwitchPosition equals the number as text; for
            ' example, 2 matches " 2 " and writes "2 - " plus that shift's name. If nothing
            ' matches, the box keeps its previous text and no current shift is changed.
            For Each mShift In MachineShifts
                If Trim(mShift.SwitchPosition) = Value.ToString Then
                    txtSiftPlc.Text = Value.ToString & " - " & mShift.ShiftName
                    Exit For
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Same lookup as PLCShift, but it writes to the SCADA column; the two boxes are filled
    ''' separately so a mismatch between PLC and SCADA stays visible.
    ''' </summary>
    Public Property SCADAShift() As Short
        Get
            SCADAShift = mSCADAShift
        End Get
        Set(ByVal Value As Short)
            mSCADAShift = Value
            Dim mShift As Shift
            For Each mShift In MachineShifts
                If Trim(mShift.SwitchPosition) = Value.ToString Then
                    txtSiftScada.Text = Value.ToString & " - " & mShift.ShiftName
                    Exit For
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Only the display changes: the first product whose trimmed SwitchPosition matches writes its
    ''' name into txtProductPlc, and CurrentProduct is left alone. With no match the old text stays.
    ''' </summary>
    Public Property PLCProduct() As Short
        Get
            PLCProduct = mPLCProduct
        End Get
        Set(ByVal Value As Short)
            mPLCProduct = Value
            Dim mProduct As Product
            For Each mProduct In MachineProducts
                If Trim(mProduct.SwitchPosition) = Value.ToString Then
                    txtProductPlc.Text = Value.ToString & " - " & mProduct.ProductName
                    Exit For
                End If
            Next
        End Set
    End Property
    Public Property SCADAProduct() As Short
        Get
            SCADAProduct = mSCADAProduct
        End Get
        Set(ByVal Value As Short)
            mSCADAProduct = Value
            ' The label is built from CurrentProduct as it stands after setProduct returns, so
            ' CurrentProduct must hold a product by then or the next line fails.
            setProduct(CurrentProduct, Value)
            txtProductScada.Text = Value.ToString & " - " & CurrentProduct.ProductName
        End Set
    End Property
    ''' <summary>
    ''' Unlike the shift and product setters, this one first resets both the text ("n - No Value")
    ''' and CurrentPLCStoppageCategory to the collection's default. A number with no matching
    ''' category therefore always leaves a defined category, never a stale one.
    ''' </summary>
    Public Property PLCStoppageCategory() As Short
        Get
            PLCStoppageCategory = mPLCStoppageCategory
        End Get
        Set(ByVal Value As Short)
            mPLCStoppageCategory = Value
            txtStoppageCategoryPlc.Text = Value.ToString & " - No Value"
            ' Must run before PLCStoppage is set, because PLCStoppage searches only the stoppages
            ' of the category chosen here.
            CurrentPLCStoppageCategory = MachineStoppageCategories.DefaultStoppageCategory
            Dim mStoppageCategory As StoppageCategory
            For Each mStoppageCategory In MachineStoppageCategories
                If Trim(mStoppageCategory.SwitchPosition) = Value.ToString Then
                    CurrentPLCStoppageCategory = mStoppageCategory
                    txtStoppageCategoryPlc.Text = Value.ToString & " - " & mStoppageCategory.StoppageCategoryName
                    Exit For
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Mirrors PLCStoppageCategory for the SCADA side: default first, then the first category whose
    ''' trimmed SwitchPosition matches replaces it.
    ''' </summary>
    Public Property SCADAStoppageCategory() As Short
        Get
            SCADAStoppageCategory = mSCADAStoppageCategory
        End Get
        Set(ByVal Value As Short)
            mSCADAStoppageCategory = Value
            txtStoppageCategoryScada.Text = Value.ToString & " - No Value"
            CurrentScadaStoppageCategory = MachineStoppageCategories.DefaultStoppageCategory
            Dim mStoppageCategory As StoppageCategory
            For Each mStoppageCategory In MachineStoppageCategories
                If Trim(mStoppageCategory.SwitchPosition) = Value.ToString Then
                    CurrentScadaStoppageCategory = mStoppageCategory
                    txtStoppageCategoryScada.Text = Value.ToString & " - " & mStoppageCategory.StoppageCategoryName
                    Exit For
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' A stoppage number is matched only within CurrentPLCStoppageCategory.MachineStoppages. The
    ''' same number can therefore resolve to different stoppages in different categories, and it
    ''' falls back to DefaultStoppage with "No Value" text when that category has no match.
    ''' </summary>
    Public Property PLCStoppage() As Short
        Get
            PLCStoppage = mPLCStoppage
        End Get
        Set(ByVal Value As Short)
            mPLCStoppage = Value
            txtStoppagePlc.Text = Value.ToString & " - No Value"
            CurrentPLCStoppage = MachineStoppageCategories.DefaultStoppage
            Dim mStoppage As Stoppage
            ' CurrentPLCStoppageCategory must already be set, normally by assigning
            ' PLCStoppageCategory first; a Nothing category makes this loop throw.
            For Each mStoppage In CurrentPLCStoppageCategory.MachineStoppages
                If Trim(mStoppage.SwitchPosition) = Value.ToString Then
                    CurrentPLCStoppage = mStoppage
                    txtStoppagePlc.Text = Value.ToString & " - " & mStoppage.StoppageName
                    Exit For
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Same category-scoped lookup as PLCStoppage, using CurrentScadaStoppageCategory, so set
    ''' SCADAStoppageCategory before this.
    ''' </summary>
    Public Property SCADAStoppage() As Short
        Get
            SCADAStoppage = mSCADAStoppage
        End Get
        Set(ByVal Value As Short)
            mSCADAStoppage = Value
            txtStoppageScada.Text = Value.ToString & " - No Value"
            CurrentScadaStoppage = MachineStoppageCategories.DefaultStoppage
            Dim mStoppage As Stoppage
            For Each mStoppage In CurrentScadaStoppageCategory.MachineStoppages
                If Trim(mStoppage.SwitchPosition) = Value.ToString Then
                    CurrentScadaStoppage = mStoppage
                    txtStoppageScada.Text = Value.ToString & " - " & mStoppage.StoppageName
                    Exit For
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' The flag and the PictureBox image change together here. True shows ImageRed on
    ''' LEDPanelChange, False shows ImageGray.
    ''' </summary>
    Public Property PanelChangeLED() As Boolean
        Get
            PanelChangeLED = mPanelChangeLED
        End Get
        Set(ByVal Value As Boolean)
            mPanelChangeLED = Value
            If mPanelChangeLED Then
                LEDPanelChange.Image = ImageRed

            Else
                LEDPanelChange.Image = ImageGray
            End If

        End Set
    End Property

    ''' <summary>
    ''' Switching off also clears LEDStoppagePLC, so the PLC-side stoppage flag can never stay set
    ''' after the panel LED goes gray. Switching on does not set it.
    ''' </summary>
    Public Property StoppageLED() As Boolean
        Get
            StoppageLED = mStoppageLED
        End Get
        Set(ByVal Value As Boolean)
            mStoppageLED = Value
            If mStoppageLED Then
                LEDStoppage.Image = ImageRed

            Else
                LEDStoppagePLC = False
                LEDStoppage.Image = ImageGray
            End If

        End Set
    End Property

    ''' <summary>
    ''' As with StoppageLED, turning this off clears LEDShiftChangePLC, and turning it on leaves
    ''' that flag untouched.
    ''' </summary>
    Public Property ShiftChangeLED() As Boolean
        Get
            ShiftChangeLED = mShiftChangeLED
        End Get
        Set(ByVal Value As Boolean)
            mShiftChangeLED = Value
            If mShiftChangeLED Then
                LEDShiftChange.Image = ImageRed
            Else
                LEDShiftChangePLC = False
                LEDShiftChange.Image = ImageGray
            End If
        End Set
    End Property
    ''' <summary>
    ''' Shows the flag on LEDEnter; no other state is touched.
    ''' </summary>
    Public Property EnteredON() As Boolean
        Get
            EnteredON = mEnteredON
        End Get
        Set(ByVal Value As Boolean)
            mEnteredON = Value

            If mEnteredON Then
                LEDEnter.Image = ImageRed


            Else
                LEDEnter.Image = ImageGray
            End If
        End Set
    End Property

    Public Property MachineName() As String
        Get
            MachineName = mMachineName
        End Get
        Set(ByVal Value As String)
            mMachineName = Value
        End Set
    End Property
    Public Property TachoOldValue() As Single
        Get
            TachoOldValue = mTachoOldValue
        End Get
        Set(ByVal Value As Single)
            mTachoOldValue = Value
        End Set
    End Property
    Public Property TachoNewValue() As Single
        Get
            TachoNewValue = mTachoNewValue
        End Get
        Set(ByVal Value As Single)
            mTachoNewValue = Value
        End Set
    End Property

    Public Property InputOldValue() As Single
        Get
            InputOldValue = mInputOldValue
        End Get
        Set(ByVal Value As Single)
            mInputOldValue = Value
        End Set
    End Property
    Public Property InputValue() As Single
        Get
            InputValue = mInputValue
        End Get
        Set(ByVal Value As Single)
            mInputValue = Value
        End Set
    End Property
    Public Property InputOldValue2() As Single
        Get
            InputOldValue2 = mInputOldValue2
        End Get
        Set(ByVal Value As Single)
            mInputOldValue2 = Value
        End Set
    End Property
    Public Property InputValue2() As Single
        Get
            InputValue2 = mInputValue2
        End Get
        Set(ByVal Value As Single)
            mInputValue2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Drives LEDShiftChangeActive, which is separate from the LEDShiftChange image that
    ''' ShiftChangeLED controls.
    ''' </summary>
    Public Property ShiftChangeActive() As Boolean
        Get
            ShiftChangeActive = mShiftChangeActive
        End Get
        Set(ByVal Value As Boolean)
            mShiftChangeActive = Value
            If mShiftChangeActive Then
                LEDShiftChangeActive.Image = ImageRed
            Else
                LEDShiftChangeActive.Image = ImageGray
            End If
        End Set
    End Property
    Public Property ShiftChange() As Date
        Get
            ShiftChange = mShiftChange
        End Get
        Set(ByVal Value As Date)
            mShiftChange = Value
        End Set
    End Property
    Public Property Shift() As Date
        Get
            Shift = mShift
        End Get
        Set(ByVal Value As Date)
            mShift = Value
        End Set
    End Property
    Public Property NumberOfShifts() As Short
        Get
            NumberOfShifts = mNumberOfShifts
        End Get
        Set(ByVal Value As Short)
            mNumberOfShifts = Value
        End Set
    End Property

    ''' <summary>
    ''' Default property, so machine(i) reads or writes mShiftQuantity(i). An unallocated array
    ''' throws NullReferenceException, and an index outside its bounds throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public Property ShiftQuantity(ByVal index As Integer) As String
        Get
            ShiftQuantity = mShiftQuantity(index)
        End Get
        Set(ByVal Value As String)
            mShiftQuantity(index) = Value
        End Set
    End Property
    ''' <summary>
    ''' Indexed like ShiftQuantity but over the separate mShiftInQuantity array; the two arrays are
    ''' not kept the same size by this code.
    ''' </summary>
    Public Property ShiftInQuantity(ByVal index As Integer) As String
        Get
            ShiftInQuantity = mShiftInQuantity(index)
        End Get
        Set(ByVal Value As String)
            mShiftInQuantity(index) = Value
        End Set
    End Property
    Public Property ShiftInQuantity2(ByVal index As Integer) As String
        Get
            ShiftInQuantity2 = mShiftInQuantity2(index)
        End Get
        Set(ByVal Value As String)
            mShiftInQuantity2(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Indexed flag; same allocation and bounds rules as the shift quantity arrays.
    ''' </summary>
    Public Property StopDetected(ByVal index As Integer) As Boolean
        Get
            StopDetected = mStopDetected(index)
        End Get
        Set(ByVal Value As Boolean)
            mStopDetected(index) = Value
        End Set
    End Property

    Public Property NumberOfRealStoppages() As Short
        Get
            NumberOfRealStoppages = mNumberOfRealStoppages
        End Get
        Set(ByVal Value As Short)
            mNumberOfRealStoppages = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain flag, but StoppageLED = False also resets it, so it should be read before the LED is
    ''' switched off.
    ''' </summary>
    Public Property LEDStoppagePLC() As Boolean
        Get
            LEDStoppagePLC = mLEDStoppagePLC
        End Get
        Set(ByVal Value As Boolean)
            mLEDStoppagePLC = Value
        End Set
    End Property
    Public Property LEDShiftChangePLC() As Boolean
        Get
            LEDShiftChangePLC = mLEDShiftChangePLC
        End Get
        Set(ByVal Value As Boolean)
            mLEDShiftChangePLC = Value
        End Set
    End Property

    Public Property RunDetected() As Boolean
        Get
            RunDetected = mRunDetected
        End Get
        Set(ByVal Value As Boolean)
            mRunDetected = Value
        End Set
    End Property

    ''' <summary>
    ''' Drives LEDStoppageActive, independent of the LEDStoppage image set by StoppageLED.
    ''' </summary>
    Public Property Stoppage() As Boolean
        Get
            Stoppage = mStoppage
        End Get
        Set(ByVal Value As Boolean)
            mStoppage = Value
            If mStoppage Then
                LEDStoppageActive.Image = ImageRed
            Else
                LEDStoppageActive.Image = ImageGray
            End If
        End Set
    End Property
    Public Property StartOfStoppageTime() As Date
        Get
            StartOfStoppageTime = mStartOfStoppageTime
        End Get
        Set(ByVal Value As Date)
            mStartOfStoppageTime = Value
        End Set
    End Property
    Public Property StartOFRunTime() As Date
        Get
            StartOFRunTime = mStartOFRunTime
        End Get
        Set(ByVal Value As Date)
            mStartOFRunTime = Value
        End Set
    End Property
    Public Property SCADALastRecord() As Date
        Get
            SCADALastRecord = mSCADALastRecord
        End Get
        Set(ByVal Value As Date)
            mSCADALastRecord = Value
        End Set
    End Property
    Public Property LastStoppageRunTime() As Short
        Get
            LastStoppageRunTime = mLastStoppageRunTime
        End Get
        Set(ByVal Value As Short)
            mLastStoppageRunTime = Value
        End Set
    End Property
    Public Property ShiftTime() As Short
        Get
            ShiftTime = mShiftTime
        End Get
        Set(ByVal Value As Short)
            mShiftTime = Value
        End Set
    End Property

    Public Property PLCType() As String
        Get
            PLCType = mPLCType
        End Get
        Set(ByVal Value As String)
            mPLCType = Value
        End Set
    End Property

    Public Property FstPass() As Byte
        Get
            FstPass = mFstPass
        End Get
        Set(ByVal Value As Byte)
            mFstPass = Value
        End Set
    End Property
    Public Property SlaveNumber() As Byte
        Get
            SlaveNumber = mSlaveNumber
        End Get
        Set(ByVal Value As Byte)
            mSlaveNumber = Value
        End Set
    End Property
#Region "***"
    ''' <summary>
    ''' Every assignment also echoes the command into txtCommand, so the screen shows the last
    ''' command set.
    ''' </summary>
    Public Property ThisCommand() As String
        Get
            ThisCommand = mThisCommand
        End Get
        Set(ByVal Value As String)
            mThisCommand = Value
            txtCommand.Text = Value
        End Set
    End Property
#End Region
    Public Property ResetEnterBit() As Boolean
        Get
            ResetEnterBit = mResetEnterBit
        End Get
        Set(ByVal Value As Boolean)
            mResetEnterBit = Value
        End Set
    End Property
    Public Property LockedStoppageTime() As Date
        Get
            LockedStoppageTime = mLockedStoppageTime
        End Get
        Set(ByVal Value As Date)
            mLockedStoppageTime = Value
        End Set
    End Property
    Public Property LockTheStoppage() As Boolean
        Get
            LockTheStoppage = mLockTheStoppage
        End Get
        Set(ByVal Value As Boolean)
            mLockTheStoppage = Value
        End Set
    End Property

    Public Property RunStopSubExecuted() As Boolean
        Get
            RunStopSubExecuted = mRunStopSubExecuted
        End Get
        Set(ByVal Value As Boolean)
            mRunStopSubExecuted = Value
        End Set
    End Property

    Public Property PLCPowerUp() As Boolean
        Get
            PLCPowerUp = mPLCPowerUp
        End Get
        Set(ByVal Value As Boolean)
            mPLCPowerUp = Value
        End Set
    End Property
    Public Property PLCID() As Short
        Get
            PLCID = mPLCID
        End Get
        Set(ByVal Value As Short)
            mPLCID = Value
        End Set
    End Property
    Public Property GroupName() As String
        Get
            GroupName = mGroupName
        End Get
        Set(ByVal Value As String)
            mGroupName = Value
        End Set
    End Property
    ''' <summary>
    ''' Besides storing the id, selects the first product whose GroupItemID equals it as
    ''' CurrentProduct. With no match, CurrentProduct keeps its previous value.
    ''' </summary>
    Public Property GroupItemID() As Integer
        Get
            GroupItemID = mGroupItemID
        End Get
        Set(ByVal Value As Integer)
            mGroupItemID = Value
            Dim sproduct As Product
            For Each sproduct In MachineProducts
                If sproduct.GroupItemID = mGroupItemID Then
                    CurrentProduct = sproduct
                    Exit For
                End If
            Next
        End Set
    End Property
    Public Property FirstScreenPass() As Boolean
        Get
            FirstScreenPass = mFirstScreenPass
        End Get
        Set(ByVal Value As Boolean)
            mFirstScreenPass = Value
        End Set
    End Property
    Public Property NumberOFPacketsTX() As Short
        Get
            NumberOFPacketsTX = mNumberOFPacketsTX
        End Get
        Set(ByVal Value As Short)
            mNumberOFPacketsTX = Value
        End Set
    End Property
    Public Property NumberOFPacketsRX() As Short
        Get
            NumberOFPacketsRX = mNumberOFPacketsRX
        End Get
        Set(ByVal Value As Short)
            mNumberOFPacketsRX = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting True marks CurrentPeriod.Status as "Link Loss", so CurrentPeriod must exist then.
    ''' Setting False leaves the status as it was; restoring it is up to the caller.
    ''' </summary>
    Public Property LinkLoss() As Boolean
        Get
            LinkLoss = mLinkLoss
        End Get
        Set(ByVal Value As Boolean)
            mLinkLoss = Value
            If Value Then
                CurrentPeriod.Status = "Link Loss"
            End If

        End Set
    End Property
    Public Property StartOfLinkLoss() As Date
        Get
            StartOfLinkLoss = mStartOfLinkLoss
        End Get
        Set(ByVal Value As Date)
            mStartOfLinkLoss = Value
        End Set
    End Property
    Public Property LinkLossTime() As Short
        Get
            LinkLossTime = mLinkLossTime
        End Get
        Set(ByVal Value As Short)
            mLinkLossTime = Value
        End Set
    End Property
    ''' <summary>
    ''' The Windows Forms Timer requires an Interval above zero, so assigning 0 or less raises
    ''' ArgumentOutOfRangeException after the field has already been updated.
    ''' </summary>
    Public Property SCADARunInterval() As Integer
        Get
            SCADARunInterval = mSCADARunInterval
        End Get
        Set(ByVal Value As Integer)
            mSCADARunInterval = Value
            RunInterval.Interval = mSCADARunInterval  'ConstantValue
        End Set
    End Property

    ''' <summary>
    ''' Same rule as SCADARunInterval: the value goes to StopInterval.Interval and must be positive.
    ''' </summary>
    Public Property SCADAStopInterval() As Integer
        Get
            SCADAStopInterval = mSCADAStopInterval
        End Get
        Set(ByVal Value As Integer)
            mSCADAStopInterval = Value
            StopInterval.Interval = mSCADAStopInterval  'ConstantValue
        End Set
    End Property

    ''' <summary>
    ''' The value is always stored, but it reaches the form's timerMachine only when the form is not
    ''' LoadReadOnly. thisScadaForm must be assigned before this setter runs.
    ''' </summary>
    Public Property SCADARequestTime() As Integer
        Get
            SCADARequestTime = mSCADARequestTime
        End Get
        Set(ByVal Value As Integer)
            mSCADARequestTime = Value
            If Not thisScadaForm.LoadReadOnly Then
                thisScadaForm.timerMachine.Interval = mSCADARequestTime  'constantValue

            End If

        End Set
    End Property

    Public Property NoData() As Boolean
        Get
            NoData = mNoData
        End Get
        Set(ByVal Value As Boolean)
            mNoData = Value
        End Set
    End Property
    Public Property RecalcUndefined() As Boolean
        Get
            RecalcUndefined = mRecalcUndefined
        End Get
        Set(ByVal Value As Boolean)
            mRecalcUndefined = Value
        End Set
    End Property
    Public Property RecalcDate() As Date
        Get
            Return mRecalcDate
        End Get
        Set(ByVal Value As Date)
            mRecalcDate = Value
        End Set
    End Property
    Public Property myCurrentDate() As Date
        Get
            myCurrentDate = mmyCurrentDate
        End Get
        Set(ByVal mValue As Date)
            mmyCurrentDate = mValue
        End Set
    End Property
#End Region
    ''' <summary>
    ''' XOR checksum over the characters at indices 0 through TXLength inclusive, so TXLength + 1
    ''' characters are folded in. For example, "AB" with TXLength 1 gives 65 Xor 66 = 3. The buffer
    ''' must hold at least TXLength + 1 characters or the loop throws.
    ''' </summary>
    Public Function CRC_Send(ByVal mBuffer() As Char, ByVal TXLength As Integer) As Integer

        CRC_Send = 0
        For Head As Integer = 0 To TXLength
            ' Asc gives each character's code, and XOR makes the result independent of character
            ' order; with an empty range it would stay 0.
            CRC_Send = CRC_Send Xor Asc(mBuffer(Head))
        Next Head

    End Function


End Class
