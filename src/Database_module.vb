Option Explicit On


Module Database_module
    ''' <summary>
    ''' Each experiment kind has its own connection, command, data reader and transaction.
    ''' </summary>
    Public VelConn As System.Data.SQLite.SQLiteConnection
    Public VelCmd As System.Data.SQLite.SQLiteCommand
    Public VelDR As System.Data.SQLite.SQLiteDataReader
    Public VelTX As System.Data.SQLite.SQLiteTransaction

    Public EqConn As System.Data.SQLite.SQLiteConnection
    Public EqCmd As System.Data.SQLite.SQLiteCommand
    Public EVDR As System.Data.SQLite.SQLiteDataReader
    Public EqTX As System.Data.SQLite.SQLiteTransaction

    Public DiffConn As System.Data.SQLite.SQLiteConnection
    Public DiffCmd As System.Data.SQLite.SQLiteCommand
    Public DiffDR As System.Data.SQLite.SQLiteDataReader
    Public DiffTX As System.Data.SQLite.SQLiteTransaction

    Public TcConn As System.Data.SQLite.SQLiteConnection
    Public TcCmd As System.Data.SQLite.SQLiteCommand
    Public TcDR As System.Data.SQLite.SQLiteDataReader
    Public TcTX As System.Data.SQLite.SQLiteTransaction

    ''' <summary>
    ''' These shared selections are read directly by class code. DiffExperimentClass.CalcMWfromSandD
    ''' uses CurrentVelExp and CurrentSample, so both must be set before it runs.
    ''' </summary>
    Public CurrentEquilibriumExpt As EqExperimentClass
    Public CurrentDiffExpt As DiffExperimentClass
    Public CurrentSolute As CSolute
    Public CurrentDiffDilutionSeries As DilutionSeriesClass
    Public CurrentSedDilutionSeries As DilutionSeriesClass
    Public AllBuffers As Collection

    ''' <summary>
    ''' VB names are case-insensitive, so inside CBuffer its own constants concprecision and
    ''' rhoprecision hide these fields. Changing these values does not change CBuffer's convergence
    ''' tests.
    ''' </summary>
    Public ConcPrecision As Double = 0.00001
    Public RhoPrecision As Double = 0.000001


    ''' <summary>
    ''' DefaultDiffTemp, DefaultkD and DefaultVisc are copied into each new DiffExperimentClass.
    ''' Later changes here do not reach objects already built.
    ''' </summary>
    Public DefaultVbar20 As Double '''' default vbar20w for protein samples, etc.
    Public DefaultCp20w As Double '''' default Cp20w for protein samples, etc.
    Public DefaultCp As Double '''' default Cp20w for protein samples, etc.

    ''' <summary>
    ''' The CBuffer and DiffExperimentClass constructors read DefaultVisc, not DefaultViscosity.
    ''' </summary>
    Public DefaultViscosity As Double '''' default viscosity to be used
    Public DefaultVbar220w As Double '''' temporary variable
    ''' <summary>
    ''' DefaultRho, DefaultRI, DefaultRIWavelength and DefaultVisc seed each new CBuffer. If they
    ''' are not loaded first, a buffer starts with zeros.
    ''' </summary>
    Public DefaultF As Double
    Public DefaultRhoT As Double '''' default density temperature to be used
    Public DefaultViscT As Double '''' default viscosity temp, C
    Public DefaultRIT As Double '''' default RI temperature to be used

    Public UseBestWVforFITaIW As Boolean '''' should I use the best estimate of Wv when fitting for a, I and W?
    Public UseBestWVforFitMW As Boolean '''' should I use best estimate for WV when fitting for MW(a,c,I&W)?
    Public UseAccurateWVforGhat As Boolean '''' should I use the best estimate of Wv when calculating ghat?
    Public UseAccurateWVforAv As Boolean '''' should I use the best estimate of Wv when calculating ghat?
    Public UseAccurateCorrections As Boolean

    Public EqnCalcType As Int32 '''' weighting scheme for C-T equilibrium 
    Public ConstraintType As Int32 '''' flag variable telling whether there are contraints on coefficient in C-t van 
    Public GlobalConstraintType As Int32 '''' flag variable telling whether there are contraints on coefficients in all C-t mass eqns
    Public VanHoldIBarSigmaa As Boolean '''' if true then constrain sigmaa value by requiring que to equal zero. 
    Public MeanEta As Double  '''' average value of the refractive index increment for all samples
    Public MeanSigmaa As Double '''' Average value of the excluded volume concentration dependence
    Public MeanSigma As Double  '''' Average value of the total concentration dependence
    Public MeanWV As Double  '''' Average value of the partial molal volume of water
    Public TermPhiDecay As Boolean '''' if the term in the exponential function of C-t eqlibrium is
    '                                                            used for weighting, as in terp2, vs 1.2 v_max as in terp1

    Public DataBufName As String '''' name of current buffer
    Public OldDatabase As String '''' name of database for tabulated data

    Public RunningUnderExcel As Boolean
    Public ConnectionIsOpen As Boolean
    Public Databasepath As String

    Public GoodFactors(,) As String '''' temporary

    Public ShowScanPlotwithLegends As Boolean


End Module
