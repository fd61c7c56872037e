Option Strict On
Option Explicit On


Imports System.Data.OleDb
Imports System.IO
Imports System.Text

''' <summary>
''' One panel of a project. It holds every setting as a private field with a matching property, plus
''' the methods that read and write those settings in the Anunciador table of DBHMBMEC.mdb. A row is
''' identified by NomeProjeto together with IDAnunciador. NomeAnunciador is a second lookup key,
''' used by fcObterIDAnunciador and fcVerificaExisteAnunciador. Every column name in the SQL below
''' is spelled the same as its property. Each setting therefore appears in six places: field,
''' constructor parameter, property, UPDATE, INSERT, and SELECT with its read-back line. Adding,
''' renaming or removing a setting means touching all six while keeping the positional parameter
''' order described at each command.
''' </summary>
Public Class Anunciador

    ''' <summary>
    ''' NomeProjeto and IDAnunciador together select the row for update, delete, load and the point
    ''' listing. fcAtualizarAnunciador never writes either of them.
    ''' </summary>
    Private strNomeProjeto As String
    ''' <summary>
    ''' IDAnunciador has no constructor parameter and is not written by fcInserirAnunciador. After
    ''' an insert it keeps whatever the object held (0 for a new object) until it is set or read
    ''' back by fcObterIDAnunciador.
    ''' </summary>
    Private intIDAnunciador As Integer
    ''' <summary>
    ''' Written by both save methods and loaded back by fcObterAnunciador. Together with
    ''' strNomeProjeto it is the pair that fcObterIDAnunciador and fcVerificaExisteAnunciador search
    ''' on. If two panels of one project hold the same text here, those two methods cannot tell them
    ''' apart: the count query returns 2, and the ID lookup takes whichever of the two rows comes
    ''' first.
    ''' </summary>
    Private strNomeAnunciador As String
    ''' <summary>
    ''' Bound with a size of 8 in both the UPDATE and the INSERT, while the other text values use
    ''' 50. If the column is widened, both size arguments have to change together. Otherwise longer
    ''' text is still cut to 8 characters on the way in, even though the table could hold it.
    ''' </summary>
    Private strModelo As String
    ''' <summary>
    ''' Saved in its own column. Nothing in this class compares it with the Ponto rows that
    ''' fcObterPontosAnunciador returns. A panel can therefore hold QtdePontos 16 while the point
    ''' query yields 12 rows, and neither a save nor a load reports the difference.
    ''' </summary>
    Private intQtdePontos As Integer
    ''' <summary>
    ''' Free text, bound as Char of 50 on every write. No code here derives it from FormacaoV and
    ''' FormacaoH, or derives them from it, so each of the three has to be set on its own before
    ''' saving.
    ''' </summary>
    Private strFormacao As String
    ''' <summary>
    ''' FormacaoV and FormacaoH are plain Integers with no link to QtdePontos in this class. Nothing
    ''' checks, for instance, that a 4 by 4 layout matches 16 points.
    ''' </summary>
    Private intFormacaoV As Integer
    ''' <summary>
    ''' Follows FormacaoV directly in every list, and both use Integer parameters. Swapping the two
    ''' in one list only would exchange the dimensions without raising an error, so a 2 by 8 layout
    ''' would be saved as 8 by 2.
    ''' </summary>
    Private intFormacaoH As Integer
    ''' <summary>
    ''' Saved and loaded as a bare Integer between FormacaoH and SLAutomatica in every list. No
    ''' mapping from number to meaning exists anywhere in this class.
    ''' </summary>
    Private intConfigTeclado As Integer

    ''' <summary>
    ''' Flags and option values are kept as plain Integer, exactly as stored. No range is checked
    ''' anywhere in this class, so whatever a caller sets is written to the database as it stands.
    ''' </summary>
    Private intSLAutomatica As Integer
    ''' <summary>
    ''' SLAutomatica and SLSimultanea are adjacent and both Integer in every list. Exchanging their
    ''' positions in just one list would swap the two stored values, with no type error to reveal
    ''' it.
    ''' </summary>
    Private intSLSimultanea As Integer
    ''' <summary>
    ''' The three test settings keep the order TesteLuminoso, TesteFuncional, TesteLuminosoSonoro in
    ''' the constructor and in all SQL lists. They are three separate Integers, each with its own
    ''' column, not bits packed into one value.
    ''' </summary>
    Private intTesteLuminoso As Integer
    Private intTesteFuncional As Integer
    Private intTesteLuminosoSonoro As Integer
    ''' <summary>
    ''' SleepSonoro, SleepLuminoso and SleepRemoto follow the test settings in every list. Like
    ''' those, they are independent Integers, and no relation between them is enforced.
    ''' </summary>
    Private intSleepSonoro As Integer
    Private intSleepLuminoso As Integer
    Private intSleepRemoto As Integer
    ''' <summary>
    ''' Panel-wide siren value. VDCSireneInterna and VACSireneInterna are separate fields with their
    ''' own columns. Ponto also has a SireneInterna column of its own, which fcObterPontosAnunciador
    ''' returns per point, so changing this field leaves all of those untouched.
    ''' </summary>
    Private intSireneInterna As Integer
    Private intEntradaLogica As Integer
    ''' <summary>
    ''' The last of the general panel options before the relay and input values begin. It is value
    ''' 18 of the UPDATE and parameter 19 of the constructor, where NomeProjeto takes the first
    ''' place.
    ''' </summary>
    Private intMestreSincLeds As Integer
    ''' <summary>
    ''' The relay values are split in two. The three Energ fields come early in the constructor and
    ''' in every SQL list, while the Q, QLQS and RE fields of the same relays appear only after
    ''' E9Energ. In the UPDATE, for example, RCX4Energ is value 19 and RCX4RE is value 33.
    ''' </summary>
    Private intRCX4Energ As Integer
    Private intRCX5Energ As Integer
    Private intRCX6Energ As Integer
    ''' <summary>
    ''' RCX4Q, RCX4QLQS and RCX4RE stay adjacent and in that order everywhere, and the same holds
    ''' for RCX5 and RCX6. Together they fill nine consecutive values, 31 to 39 of the UPDATE.
    ''' </summary>
    Private intRCX4Q As Integer
    Private intRCX4QLQS As Integer
    Private intRCX4RE As Integer
    Private intRCX5Q As Integer
    Private intRCX5QLQS As Integer
    Private intRCX5RE As Integer
    Private intRCX6Q As Integer
    Private intRCX6QLQS As Integer
    Private intRCX6RE As Integer
    ''' <summary>
    ''' Input settings E1 to E9 come in triples of Energ, Q and QLQS. The relay settings RCX4 to
    ''' RCX6 have an extra RE member. The same grouping is repeated in every SQL list below.
    ''' </summary>
    Private intE1Energ As Integer
    ''' <summary>
    ''' The Q and QLQS values of the inputs come right after the nine relay Q, QLQS and RE values in
    ''' every list. They form 18 consecutive values, from E1Q at 40 to E9QLQS at 57 of the UPDATE.
    ''' </summary>
    Private intE1Q As Integer
    Private intE1QLQS As Integer
    Private intE2Energ As Integer
    Private intE2Q As Integer
    Private intE2QLQS As Integer
    Private intE3Energ As Integer
    Private intE3Q As Integer
    Private intE3QLQS As Integer
    Private intE4Energ As Integer
    Private intE4Q As Integer
    Private intE4QLQS As Integer
    Private intE5Energ As Integer
    Private intE5Q As Integer
    Private intE5QLQS As Integer
    Private intE6Energ As Integer
    Private intE6Q As Integer
    Private intE6QLQS As Integer
    Private intE7Energ As Integer
    Private intE7Q As Integer
    Private intE7QLQS As Integer
    Private intE8Energ As Integer
    Private intE8Q As Integer
    Private intE8QLQS As Integer
    Private intE9Energ As Integer
    Private intE9Q As Integer
    Private intE9QLQS As Integer
    ''' <summary>
    ''' From AlarmeQuitante through VACHabilitado, these declarations follow the same order as the
    ''' constructor, the SET list, the INSERT list and the SELECT. In this stretch, the lists can be
    ''' checked against each other line by line.
    ''' </summary>
    Private intAlarmeQuitante As Integer
    ''' <summary>
    ''' Sits between AlarmeQuitante and RTC in every list, as value 59 of the UPDATE. Like its
    ''' neighbours, it is saved exactly as the caller set it.
    ''' </summary>
    Private intRegistroEventos As Integer
    ''' <summary>
    ''' RTC and RTCSinc are independent Integers. Nothing here skips or clears RTCSinc when RTC
    ''' holds 0, so both are always saved as set.
    ''' </summary>
    Private intRTC As Integer
    Private intRTCSinc As Integer
    ''' <summary>
    ''' IRIGB and LedFalha are the last two Integers before the Double pair TempoQS and TempoQL. If
    ''' one of them went missing from a single list, the positional binding would shift the Doubles
    ''' into Integer slots.
    ''' </summary>
    Private intIRIGB As Integer
    Private intLedFalha As Integer
    ''' <summary>
    ''' TempoQS, TempoQL, VDCFiltro and VACFiltro are the only Double settings. They are bound as
    ''' OleDbType.Double and read back with CDbl. Changing the type of any of them means changing
    ''' the field, the property, both parameter declarations and the read line together.
    ''' </summary>
    Private dblTempoQS As Double
    ''' <summary>
    ''' Declared next to dblTempoQS. The two are Doubles everywhere they appear, from the
    ''' constructor parameters to the CDbl reads in fcObterAnunciador.
    ''' </summary>
    Private dblTempoQL As Double
    ''' <summary>
    ''' Modbus and the six serial values after it are plain Integers. No code here ties
    ''' EnderecoModbus, VelocidadeModbus, ParidadeModbus, BitsDadosModbus or StopBitsModbus to the
    ''' value of Modbus, so all seven are saved and loaded whatever Modbus holds.
    ''' </summary>
    Private intModbus As Integer
    ''' <summary>
    ''' A whole number, unlike TempoQS and TempoQL. It cannot keep a fraction, and fcObterAnunciador
    ''' reads it back with CInt.
    ''' </summary>
    Private intDelay485 As Integer
    ''' <summary>
    ''' The serial settings from here to StopBitsModbus are stored as raw numbers. This class has no
    ''' table of allowed addresses, speeds, parities or bit counts, so any Integer a caller sets is
    ''' written as given.
    ''' </summary>
    Private intEnderecoModbus As Integer
    Private intVelocidadeModbus As Integer
    Private intParidadeModbus As Integer
    Private intBitsDadosModbus As Integer
    Private intStopBitsModbus As Integer
    ''' <summary>
    ''' The VDC block and the VAC block declare the same members in the same order. Every SQL list
    ''' and parameter list below keeps that order for both blocks.
    ''' </summary>
    Private intVDCModoISA As Integer
    Private intVDCAtividade As Integer
    Private intVDCSireneInterna As Integer
    ''' <summary>
    ''' The one Double of the VDC block, fourth within it. dblVACFiltro holds the same place in the
    ''' VAC block. In the UPDATE they are values 76 and 97, the only Double slots among the block
    ''' parameters.
    ''' </summary>
    Private dblVDCFiltro As Double
    ''' <summary>
    ''' VDCPrescaler, VDCTon and VDCToff follow the Double filter value and are Integer parameters
    ''' again. In this block, only the filter slot needs OleDbType.Double.
    ''' </summary>
    Private intVDCPrescaler As Integer
    Private intVDCTon As Integer
    Private intVDCToff As Integer
    ''' <summary>
    ''' VDCRCX4 to VDCRCX6 and VDCE1 to VDCE9 reuse the relay and input names of the panel-level
    ''' settings. Here, however, each one is a single Integer, not one of the Energ, Q, QLQS and RE
    ''' groups used above.
    ''' </summary>
    Private intVDCRCX4 As Integer
    Private intVDCRCX5 As Integer
    Private intVDCRCX6 As Integer
    Private intVDCE1 As Integer
    Private intVDCE2 As Integer
    Private intVDCE3 As Integer
    Private intVDCE4 As Integer
    Private intVDCE5 As Integer
    Private intVDCE6 As Integer
    Private intVDCE7 As Integer
    Private intVDCE8 As Integer
    Private intVDCE9 As Integer
    ''' <summary>
    ''' Next to last in the VDC block, just before VDCHabilitado. Like every member of the block, it
    ''' has a VAC twin at the same position, 21 values later in the UPDATE: 92 against 113.
    ''' </summary>
    Private intVDCJanelaTeclado As Integer
    ''' <summary>
    ''' Last member of the VDC block. The VAC block follows at once in every list, starting with
    ''' VACModoISA. In the UPDATE, the VDC block therefore takes values 73 to 93 and the VAC block
    ''' takes 94 to 114.
    ''' </summary>
    Private intVDCHabilitado As Integer
    Private intVACModoISA As Integer
    Private intVACAtividade As Integer
    Private intVACSireneInterna As Integer
    Private dblVACFiltro As Double
    Private intVACPrescaler As Integer
    Private intVACTon As Integer
    Private intVACToff As Integer
    Private intVACRCX4 As Integer
    Private intVACRCX5 As Integer
    Private intVACRCX6 As Integer
    Private intVACE1 As Integer
    Private intVACE2 As Integer
    Private intVACE3 As Integer
    Private intVACE4 As Integer
    Private intVACE5 As Integer
    Private intVACE6 As Integer
    Private intVACE7 As Integer
    Private intVACE8 As Integer
    Private intVACE9 As Integer
    Private intVACJanelaTeclado As Integer
    ''' <summary>
    ''' The last setting of the class. It is the last SET value before the two keys of the UPDATE's
    ''' WHERE clause, and in the INSERT it closes both the column list and the Values list.
    ''' </summary>
    Private intVACHabilitado As Integer
    ''' <summary>
    ''' Shared, so every instance returns the same text. It appears in none of the SQL statements,
    ''' so it is never stored per panel and never changes with a loaded row.
    ''' </summary>
    Private Shared strProtocolo As String = "SELBEVIO"


    ''' <summary>
    ''' The parameter order does not follow the field order. All Energ values (RCX4 to RCX6, then E1
    ''' to E9) come before the Q, QLQS and RE values. Almost every parameter is Integer, so a call
    ''' that passes values by position in another order still compiles and stores the settings
    ''' swapped. Passing them as named arguments keeps such calls readable. IDAnunciador is not set
    ''' here and stays 0.
    ''' </summary>
    Public Sub New(ByVal NomeProjeto As String, ByVal NomeAnunciador As String,
    ByVal Modelo As String, ByVal QtdePontos As Integer, ByVal Formacao As String,
    ByVal FormacaoV As Integer, ByVal FormacaoH As Integer, ByVal ConfigTeclado As Integer,
    ByVal SLAutomatica As Integer, ByVal SLSimultanea As Integer,
    ByVal TesteLuminoso As Integer, ByVal TesteFuncional As Integer,
    ByVal TesteLuminosoSonoro As Integer, ByVal SleepSonoro As Integer,
    ByVal SleepLuminoso As Integer, ByVal SleepRemoto As Integer, ByVal SireneInterna As Integer,
    ByVal EntradaLogica As Integer, ByVal MestreSincLeds As Integer, ByVal RCX4Energ As Integer,
    ByVal RCX5Energ As Integer, ByVal RCX6Energ As Integer, ByVal E1Energ As Integer,
    ByVal E2Energ As Integer, ByVal E3Energ As Integer,
    ByVal E4Energ As Integer, ByVal E5Energ As Integer, ByVal E6Energ As Integer,
    ByVal E7Energ As Integer, ByVal E8Energ As Integer, ByVal E9Energ As Integer,
    ByVal RCX4Q As Integer, ByVal RCX4QLQS As Integer,
    ByVal RCX4RE As Integer, ByVal RCX5Q As Integer, ByVal RCX5QLQS As Integer,
    ByVal RCX5RE As Integer, ByVal RCX6Q As Integer, ByVal RCX6QLQS As Integer,
    ByVal RCX6RE As Integer, ByVal E1Q As Integer,
    ByVal E1QLQS As Integer, ByVal E2Q As Integer, ByVal E2QLQS As Integer, ByVal E3Q As Integer,
    ByVal E3QLQS As Integer, ByVal E4Q As Integer, ByVal E4QLQS As Integer,
    ByVal E5Q As Integer, ByVal E5QLQS As Integer, ByVal E6Q As Integer, ByVal E6QLQS As Integer,
    ByVal E7Q As Integer, ByVal E7QLQS As Integer, ByVal E8Q As Integer, ByVal E8QLQS As Integer,
    ByVal E9Q As Integer, ByVal E9QLQS As Integer, ByVal AlarmeQuitante As Integer,
    ByVal RegistroEventos As Integer, ByVal RTC As Integer, ByVal RTCSinc As Integer,
    ByVal IRIGB As Integer, ByVal LedFalha As Integer, ByVal TempoQS As Double,
    ByVal TempoQL As Double, ByVal Modbus As Integer, ByVal Delay485 As Integer,
    ByVal EnderecoModbus As Integer, ByVal VelocidadeModbus As Integer, ByVal ParidadeModbus As Integer,
    ByVal BitsDadosModbus As Integer, ByVal StopBitsModbus As Integer, ByVal VDCModoISA As Integer,
    ByVal VDCAtividade As Integer, ByVal VDCSireneInterna As Integer, ByVal VDCFiltro As Double,
    ByVal VDCPrescaler As Integer, ByVal VDCTon As Integer, ByVal VDCToff As Integer,
    ByVal VDCRCX4 As Integer, ByVal VDCRCX5 As Integer, ByVal VDCRCX6 As Integer, ByVal VDCE1 As Integer,
    ByVal VDCE2 As Integer, ByVal VDCE3 As Integer, ByVal VDCE4 As Integer, ByVal VDCE5 As Integer,
    ByVal VDCE6 As Integer, ByVal VDCE7 As Integer, ByVal VDCE8 As Integer, ByVal VDCE9 As Integer,
    ByVal VDCJanelaTeclado As Integer, ByVal VDCHabilitado As Integer, ByVal VACModoISA As Integer,
    ByVal VACAtividade As Integer, ByVal VACSireneInterna As Integer,
    ByVal VACFiltro As Double, ByVal VACPrescaler As Integer, ByVal VACTon As Integer,
    ByVal VACToff As Integer, ByVal VACRCX4 As Integer,
    ByVal VACRCX5 As Integer, ByVal VACRCX6 As Integer, ByVal VACE1 As Integer, ByVal VACE2 As Integer,
    ByVal VACE3 As Integer, ByVal VACE4 As Integer, ByVal VACE5 As Integer, ByVal VACE6 As Integer,
    ByVal VACE7 As Integer, ByVal VACE8 As Integer, ByVal VACE9 As Integer,
    ByVal VACJanelaTeclado As Integer, ByVal VACHabilitado As Integer)

        ' Each assignment goes through the property, which only stores the value, so the order of
        ' these lines has no effect.
        Me.NomeProjeto = NomeProjeto
        ' The parameters share the property names, so inside this constructor an unqualified name
        ' refers to the parameter. Me. on the left is what sends the value to the property.
        ' Without it, each line would assign a parameter to itself and leave the object empty.
        Me.NomeAnunciador = NomeAnunciador
        Me.Modelo = Modelo
        Me.QtdePontos = QtdePontos
        Me.Formacao = Formacao
        Me.FormacaoV = FormacaoV
        Me.FormacaoH = FormacaoH
        Me.ConfigTeclado = ConfigTeclado
        Me.SLAutomatica = SLAutomatica
        Me.SLSimultanea = SLSimultanea
        Me.TesteLuminoso = TesteLuminoso
        Me.TesteFuncional = TesteFuncional
        Me.TesteLuminosoSonoro = TesteLuminosoSonoro
        Me.SleepSonoro = SleepSonoro
        Me.SleepLuminoso = SleepLuminoso
        Me.SleepRemoto = SleepRemoto
        Me.SireneInterna = SireneInterna
        Me.EntradaLogica = EntradaLogica
        Me.MestreSincLeds = MestreSincLeds
        ' From here, the lines follow the parameter list, with all Energ values first, not the
        ' declaration order of the fields. Keeping them aligned with the parameters makes a
        ' skipped assignment easier to spot, which matters because a skipped one silently leaves
        ' that setting at 0.
        Me.RCX4Energ = RCX4Energ
        Me.RCX5Energ = RCX5Energ
        Me.RCX6Energ = RCX6Energ
        ' The nine input Energ assignments follow the three relay ones, as the parameters do.
        ' E1Energ is the 23rd constructor parameter.
        Me.E1Energ = E1Energ
        Me.E2Energ = E2Energ
        Me.E3Energ = E3Energ
        Me.E4Energ = E4Energ
        Me.E5Energ = E5Energ
        Me.E6Energ = E6Energ
        Me.E7Energ = E7Energ
        Me.E8Energ = E8Energ
        Me.E9Energ = E9Energ
        ' The Q, QLQS and RE values start here, in the same order as their parameters, with the
        ' relays before the inputs, as in the SQL lists.
        Me.RCX4Q = RCX4Q
        Me.RCX4QLQS = RCX4QLQS
        Me.RCX4RE = RCX4RE
        Me.RCX5Q = RCX5Q
        Me.RCX5QLQS = RCX5QLQS
        Me.RCX5RE = RCX5RE
        Me.RCX6Q = RCX6Q
        Me.RCX6QLQS = RCX6QLQS
        Me.RCX6RE = RCX6RE
        ' The nine input Q and QLQS pairs come after all the relay Q, QLQS and RE values. This
        ' mirrors the SET list, where E1Q is value 40.
        Me.E1Q = E1Q
        Me.E1QLQS = E1QLQS
        Me.E2Q = E2Q
        Me.E2QLQS = E2QLQS
        Me.E3Q = E3Q
        Me.E3QLQS = E3QLQS
        Me.E4Q = E4Q
        Me.E4QLQS = E4QLQS
        Me.E5Q = E5Q
        Me.E5QLQS = E5QLQS
        Me.E6Q = E6Q
        Me.E6QLQS = E6QLQS
        Me.E7Q = E7Q
        Me.E7QLQS = E7QLQS
        Me.E8Q = E8Q
        Me.E8QLQS = E8QLQS
        Me.E9Q = E9Q
        Me.E9QLQS = E9QLQS
        ' Taken as a whole, the 115 parameters of this constructor come in exactly the order of
        ' the INSERT column list, starting with NomeProjeto. Comparing against that list is the
        ' quickest way to check where a new parameter belongs.
        Me.AlarmeQuitante = AlarmeQuitante
        Me.RegistroEventos = RegistroEventos
        Me.RTC = RTC
        Me.RTCSinc = RTCSinc
        Me.IRIGB = IRIGB
        Me.LedFalha = LedFalha
        ' The two Double parameters go into Double properties, so a value such as 0.5 keeps its
        ' fraction both here and in the database.
        Me.TempoQS = TempoQS
        Me.TempoQL = TempoQL
        Me.Modbus = Modbus
        Me.Delay485 = Delay485
        Me.EnderecoModbus = EnderecoModbus
        Me.VelocidadeModbus = VelocidadeModbus
        Me.ParidadeModbus = ParidadeModbus
        Me.BitsDadosModbus = BitsDadosModbus
        Me.StopBitsModbus = StopBitsModbus
        ' The VDC block starts here. Its assignments follow the declaration order of the block, as
        ' its parameters do, with VDCFiltro as the only Double.
        Me.VDCModoISA = VDCModoISA
        Me.VDCAtividade = VDCAtividade
        Me.VDCSireneInterna = VDCSireneInterna
        ' VDCFiltro is the only Double parameter inside the VDC block. An Integer argument passed
        ' here widens without loss, so 3 becomes 3.0.
        Me.VDCFiltro = VDCFiltro
        Me.VDCPrescaler = VDCPrescaler
        Me.VDCTon = VDCTon
        Me.VDCToff = VDCToff
        Me.VDCRCX4 = VDCRCX4
        Me.VDCRCX5 = VDCRCX5
        Me.VDCRCX6 = VDCRCX6
        Me.VDCE1 = VDCE1
        Me.VDCE2 = VDCE2
        Me.VDCE3 = VDCE3
        Me.VDCE4 = VDCE4
        Me.VDCE5 = VDCE5
        Me.VDCE6 = VDCE6
        Me.VDCE7 = VDCE7
        Me.VDCE8 = VDCE8
        Me.VDCE9 = VDCE9
        Me.VDCJanelaTeclado = VDCJanelaTeclado
        Me.VDCHabilitado = VDCHabilitado
        ' The VAC assignments repeat the VDC pattern line for line, so the two halves can be
        ' compared directly when either one changes.
        Me.VACModoISA = VACModoISA
        Me.VACAtividade = VACAtividade
        Me.VACSireneInterna = VACSireneInterna
        Me.VACFiltro = VACFiltro
        Me.VACPrescaler = VACPrescaler
        Me.VACTon = VACTon
        Me.VACToff = VACToff
        Me.VACRCX4 = VACRCX4
        Me.VACRCX5 = VACRCX5
        Me.VACRCX6 = VACRCX6
        Me.VACE1 = VACE1
        Me.VACE2 = VACE2
        Me.VACE3 = VACE3
        Me.VACE4 = VACE4
        Me.VACE5 = VACE5
        Me.VACE6 = VACE6
        Me.VACE7 = VACE7
        Me.VACE8 = VACE8
        Me.VACE9 = VACE9
        Me.VACJanelaTeclado = VACJanelaTeclado
        ' After this line, every setting holds the value passed in, but IDAnunciador is still 0.
        ' If fcAtualizarAnunciador or fcExcluirAnunciador is called on this object without setting
        ' IDAnunciador first, it targets ID 0 within the project.
        Me.VACHabilitado = VACHabilitado
    End Sub

    ''' <summary>
    ''' Leaves strings as Nothing and numbers at 0. Before fcObterAnunciador, fcAtualizarAnunciador,
    ''' fcExcluirAnunciador or fcObterPontosAnunciador, set NomeProjeto and IDAnunciador. Before
    ''' fcObterIDAnunciador or fcVerificaExisteAnunciador, set NomeProjeto and NomeAnunciador.
    ''' fcAtualizarAnunciador and fcInserirAnunciador also write every string setting, so those must
    ''' hold a value too.
    ''' </summary>
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Part of every WHERE clause in this class and the first value of the INSERT.
    ''' </summary>
    Public Property NomeProjeto() As String
        Get
            ' For an object made with New(), this returns Nothing until the property is set. Every
            ' SQL command in this class then gets no value for this key.
            Return Me.strNomeProjeto
        End Get
        Set(ByVal value As String)
            ' Stored without trimming or checking. Leading or trailing spaces stay part of the
            ' value and of every WHERE comparison made with it.
            Me.strNomeProjeto = value
        End Set
    End Property
    ''' <summary>
    ''' Used only as a key in WHERE clauses, never as a column to write. It is filled by callers or
    ''' by fcObterIDAnunciador.
    ''' </summary>
    Public Property IDAnunciador() As Integer
        Get
            Return Me.intIDAnunciador
        End Get
        Set(ByVal value As Integer)
            ' Apart from fcObterIDAnunciador, this setter is the only way the ID changes. No save
            ' method writes a new ID back into the object.
            Me.intIDAnunciador = value
        End Set
    End Property
    ''' <summary>
    ''' Written by both update and insert, and also used as the lookup key in fcObterIDAnunciador
    ''' and fcVerificaExisteAnunciador. Renaming a panel through fcAtualizarAnunciador changes the
    ''' key those two methods search by.
    ''' </summary>
    Public Property NomeAnunciador() As String
        Get
            ' Sent as the first SET value of the UPDATE, and as the second value of the INSERT,
            ' right after NomeProjeto.
            Return Me.strNomeAnunciador
        End Get
        Set(ByVal value As String)
            Me.strNomeAnunciador = value
        End Set
    End Property
    ''' <summary>
    ''' This property, and each setting property after it that has a setter, is a plain field store
    ''' with no check. fcObterAnunciador assigns every one of them when loading, so a value set
    ''' before a load is replaced by the stored one.
    ''' </summary>
    Public Property Modelo() As String
        Get
            Return Me.strModelo
        End Get
        Set(ByVal value As String)
            Me.strModelo = value
        End Set
    End Property
    ''' <summary>
    ''' Any Integer is accepted here, including 0 or a negative count, and it is saved exactly as
    ''' given.
    ''' </summary>
    Public Property QtdePontos() As Integer
        Get
            Return Me.intQtdePontos
        End Get
        Set(ByVal value As Integer)
            Me.intQtdePontos = value
        End Set
    End Property
    ''' <summary>
    ''' A string property, so it can hold Nothing. After New() it does, until it is set or loaded.
    ''' </summary>
    Public Property Formacao() As String
        Get
            Return Me.strFormacao
        End Get
        Set(ByVal value As String)
            Me.strFormacao = value
        End Set
    End Property
    Public Property FormacaoV() As Integer
        Get
            Return Me.intFormacaoV
        End Get
        Set(ByVal value As Integer)
            Me.intFormacaoV = value
        End Set
    End Property
    Public Property FormacaoH() As Integer
        Get
            Return Me.intFormacaoH
        End Get
        Set(ByVal value As Integer)
            Me.intFormacaoH = value
        End Set
    End Property
    ''' <summary>
    ''' There is no setter, so this value cannot vary from one panel to another.
    ''' </summary>
    Public ReadOnly Property Protocolo() As String
        Get
            ' Qualified with the class name because the field is Shared. Nothing in this class
            ' assigns the field after its declaration, so every object returns the same literal.
            Return Anunciador.strProtocolo
        End Get
    End Property
    Public Property ConfigTeclado() As Integer
        Get
            Return Me.intConfigTeclado
        End Get
        Set(ByVal value As Integer)
            Me.intConfigTeclado = value
        End Set
    End Property
    Public Property SLAutomatica() As Integer
        Get
            Return Me.intSLAutomatica
        End Get
        Set(ByVal value As Integer)
            Me.intSLAutomatica = value
        End Set
    End Property
    Public Property SLSimultanea() As Integer
        Get
            Return Me.intSLSimultanea
        End Get
        Set(ByVal value As Integer)
            Me.intSLSimultanea = value
        End Set
    End Property
    Public Property TesteLuminoso() As Integer
        Get
            Return Me.intTesteLuminoso
        End Get
        Set(ByVal value As Integer)
            Me.intTesteLuminoso = value
        End Set
    End Property
    Public Property TesteFuncional() As Integer
        Get
            Return Me.intTesteFuncional
        End Get
        Set(ByVal value As Integer)
            Me.intTesteFuncional = value
        End Set
    End Property
    Public Property TesteLuminosoSonoro() As Integer
        Get
            Return Me.intTesteLuminosoSonoro
        End Get
        Set(ByVal value As Integer)
            Me.intTesteLuminosoSonoro = value
        End Set
    End Property
    Public Property SleepSonoro() As Integer
        Get
            Return Me.intSleepSonoro
        End Get
        Set(ByVal value As Integer)
            Me.intSleepSonoro = value
        End Set
    End Property
    Public Property SleepLuminoso() As Integer
        Get
            Return Me.intSleepLuminoso
        End Get
        Set(ByVal value As Integer)
            Me.intSleepLuminoso = value
        End Set
    End Property
    Public Property SleepRemoto() As Integer
        Get
            Return Me.intSleepRemoto
        End Get
        Set(ByVal value As Integer)
            Me.intSleepRemoto = value
        End Set
    End Property
    Public Property SireneInterna() As Integer
        Get
            Return Me.intSireneInterna
        End Get
        Set(ByVal value As Integer)
            Me.intSireneInterna = value
        End Set
    End Property
    Public Property EntradaLogica() As Integer
        Get
            Return Me.intEntradaLogica
        End Get
        Set(ByVal value As Integer)
            Me.intEntradaLogica = value
        End Set
    End Property
    Public Property MestreSincLeds() As Integer
        Get
            Return Me.intMestreSincLeds
        End Get
        Set(ByVal value As Integer)
            Me.intMestreSincLeds = value
        End Set
    End Property
    Public Property RCX4Energ() As Integer
        Get
            Return Me.intRCX4Energ
        End Get
        Set(ByVal value As Integer)
            Me.intRCX4Energ = value
        End Set
    End Property
    Public Property RCX5Energ() As Integer
        Get
            Return Me.intRCX5Energ
        End Get
        Set(ByVal value As Integer)
            Me.intRCX5Energ = value
        End Set
    End Property
    Public Property RCX6Energ() As Integer
        Get
            Return Me.intRCX6Energ
        End Get
        Set(ByVal value As Integer)
            Me.intRCX6Energ = value
        End Set
    End Property
    Public Property RCX4Q() As Integer
        Get
            Return Me.intRCX4Q
        End Get
        Set(ByVal value As Integer)
            Me.intRCX4Q = value
        End Set
    End Property
    Public Property RCX4QLQS() As Integer
        Get
            Return Me.intRCX4QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intRCX4QLQS = value
        End Set
    End Property
    Public Property RCX4RE() As Integer
        Get
            Return Me.intRCX4RE
        End Get
        Set(ByVal value As Integer)
            Me.intRCX4RE = value
        End Set
    End Property
    Public Property RCX5Q() As Integer
        Get
            Return Me.intRCX5Q
        End Get
        Set(ByVal value As Integer)
            Me.intRCX5Q = value
        End Set
    End Property
    Public Property RCX5QLQS() As Integer
        Get
            Return Me.intRCX5QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intRCX5QLQS = value
        End Set
    End Property
    Public Property RCX5RE() As Integer
        Get
            Return Me.intRCX5RE
        End Get
        Set(ByVal value As Integer)
            Me.intRCX5RE = value
        End Set
    End Property
    Public Property RCX6Q() As Integer
        Get
            Return Me.intRCX6Q
        End Get
        Set(ByVal value As Integer)
            Me.intRCX6Q = value
        End Set
    End Property
    Public Property RCX6QLQS() As Integer
        Get
            Return Me.intRCX6QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intRCX6QLQS = value
        End Set
    End Property
    Public Property RCX6RE() As Integer
        Get
            Return Me.intRCX6RE
        End Get
        Set(ByVal value As Integer)
            Me.intRCX6RE = value
        End Set
    End Property
    ''' <summary>
    ''' From E1 on, each input has its Energ, Q and QLQS properties next to each other. The
    ''' constructor, the SQL lists and the reads, by contrast, place all nine Energ values together
    ''' before any Q value.
    ''' </summary>
    Public Property E1Energ() As Integer
        Get
            Return Me.intE1Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE1Energ = value
        End Set
    End Property
    Public Property E1Q() As Integer
        Get
            Return Me.intE1Q
        End Get
        Set(ByVal value As Integer)
            Me.intE1Q = value
        End Set
    End Property
    Public Property E1QLQS() As Integer
        Get
            Return Me.intE1QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE1QLQS = value
        End Set
    End Property
    Public Property E2Energ() As Integer
        Get
            Return Me.intE2Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE2Energ = value
        End Set
    End Property
    Public Property E2Q() As Integer
        Get
            Return Me.intE2Q
        End Get
        Set(ByVal value As Integer)
            Me.intE2Q = value
        End Set
    End Property
    Public Property E2QLQS() As Integer
        Get
            Return Me.intE2QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE2QLQS = value
        End Set
    End Property
    Public Property E3Energ() As Integer
        Get
            Return Me.intE3Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE3Energ = value
        End Set
    End Property
    Public Property E3Q() As Integer
        Get
            Return Me.intE3Q
        End Get
        Set(ByVal value As Integer)
            Me.intE3Q = value
        End Set
    End Property
    Public Property E3QLQS() As Integer
        Get
            Return Me.intE3QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE3QLQS = value
        End Set
    End Property
    Public Property E4Energ() As Integer
        Get
            Return Me.intE4Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE4Energ = value
        End Set
    End Property
    Public Property E4Q() As Integer
        Get
            Return Me.intE4Q
        End Get
        Set(ByVal value As Integer)
            Me.intE4Q = value
        End Set
    End Property
    Public Property E4QLQS() As Integer
        Get
            Return Me.intE4QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE4QLQS = value
        End Set
    End Property
    Public Property E5Energ() As Integer
        Get
            Return Me.intE5Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE5Energ = value
        End Set
    End Property
    Public Property E5Q() As Integer
        Get
            Return Me.intE5Q
        End Get
        Set(ByVal value As Integer)
            Me.intE5Q = value
        End Set
    End Property
    Public Property E5QLQS() As Integer
        Get
            Return Me.intE5QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE5QLQS = value
        End Set
    End Property
    Public Property E6Energ() As Integer
        Get
            Return Me.intE6Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE6Energ = value
        End Set
    End Property
    Public Property E6Q() As Integer
        Get
            Return Me.intE6Q
        End Get
        Set(ByVal value As Integer)
            Me.intE6Q = value
        End Set
    End Property
    Public Property E6QLQS() As Integer
        Get
            Return Me.intE6QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE6QLQS = value
        End Set
    End Property
    Public Property E7Energ() As Integer
        Get
            Return Me.intE7Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE7Energ = value
        End Set
    End Property
    Public Property E7Q() As Integer
        Get
            Return Me.intE7Q
        End Get
        Set(ByVal value As Integer)
            Me.intE7Q = value
        End Set
    End Property
    Public Property E7QLQS() As Integer
        Get
            Return Me.intE7QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE7QLQS = value
        End Set
    End Property
    Public Property E8Energ() As Integer
        Get
            Return Me.intE8Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE8Energ = value
        End Set
    End Property
    Public Property E8Q() As Integer
        Get
            Return Me.intE8Q
        End Get
        Set(ByVal value As Integer)
            Me.intE8Q = value
        End Set
    End Property
    Public Property E8QLQS() As Integer
        Get
            Return Me.intE8QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE8QLQS = value
        End Set
    End Property
    Public Property E9Energ() As Integer
        Get
            Return Me.intE9Energ
        End Get
        Set(ByVal value As Integer)
            Me.intE9Energ = value
        End Set
    End Property
    Public Property E9Q() As Integer
        Get
            Return Me.intE9Q
        End Get
        Set(ByVal value As Integer)
            Me.intE9Q = value
        End Set
    End Property
    Public Property E9QLQS() As Integer
        Get
            Return Me.intE9QLQS
        End Get
        Set(ByVal value As Integer)
            Me.intE9QLQS = value
        End Set
    End Property
    Public Property AlarmeQuitante() As Integer
        Get
            Return Me.intAlarmeQuitante
        End Get
        Set(ByVal value As Integer)
            Me.intAlarmeQuitante = value
        End Set
    End Property
    Public Property RegistroEventos() As Integer
        Get
            Return Me.intRegistroEventos
        End Get
        Set(ByVal value As Integer)
            Me.intRegistroEventos = value
        End Set
    End Property
    Public Property RTC() As Integer
        Get
            Return Me.intRTC
        End Get
        Set(ByVal value As Integer)
            Me.intRTC = value
        End Set
    End Property
    Public Property RTCSinc() As Integer
        Get
            Return Me.intRTCSinc
        End Get
        Set(ByVal value As Integer)
            Me.intRTCSinc = value
        End Set
    End Property
    Public Property IRIGB() As Integer
        Get
            Return Me.intIRIGB
        End Get
        Set(ByVal value As Integer)
            Me.intIRIGB = value
        End Set
    End Property
    Public Property LedFalha() As Integer
        Get
            Return Me.intLedFalha
        End Get
        Set(ByVal value As Integer)
            Me.intLedFalha = value
        End Set
    End Property
    ''' <summary>
    ''' Double in and out. fcObterAnunciador reads it with CDbl, so a value of 0.1 saved through
    ''' this property loads back as 0.1 rather than being rounded to 0.
    ''' </summary>
    Public Property TempoQS() As Double
        Get
            Return Me.dblTempoQS
        End Get
        Set(ByVal value As Double)
            Me.dblTempoQS = value
        End Set
    End Property
    Public Property TempoQL() As Double
        Get
            Return Me.dblTempoQL
        End Get
        Set(ByVal value As Double)
            Me.dblTempoQL = value
        End Set
    End Property
    Public Property Modbus() As Integer
        Get
            Return Me.intModbus
        End Get
        Set(ByVal value As Integer)
            Me.intModbus = value
        End Set
    End Property
    Public Property Delay485() As Integer
        Get
            Return Me.intDelay485
        End Get
        Set(ByVal value As Integer)
            Me.intDelay485 = value
        End Set
    End Property
    Public Property EnderecoModbus() As Integer
        Get
            Return Me.intEnderecoModbus
        End Get
        Set(ByVal value As Integer)
            Me.intEnderecoModbus = value
        End Set
    End Property
    Public Property VelocidadeModbus() As Integer
        Get
            Return Me.intVelocidadeModbus
        End Get
        Set(ByVal value As Integer)
            Me.intVelocidadeModbus = value
        End Set
    End Property
    Public Property ParidadeModbus() As Integer
        Get
            Return Me.intParidadeModbus
        End Get
        Set(ByVal value As Integer)
            Me.intParidadeModbus = value
        End Set
    End Property
    Public Property BitsDadosModbus() As Integer
        Get
            Return Me.intBitsDadosModbus
        End Get
        Set(ByVal value As Integer)
            Me.intBitsDadosModbus = value
        End Set
    End Property
    Public Property StopBitsModbus() As Integer
        Get
            Return Me.intStopBitsModbus
        End Get
        Set(ByVal value As Integer)
            Me.intStopBitsModbus = value
        End Set
    End Property
    ''' <summary>
    ''' First of 21 VDC properties. The VAC set after them has the same 21 names with a VAC prefix,
    ''' and in each set Filtro is the only Double.
    ''' </summary>
    Public Property VDCModoISA() As Integer
        Get
            Return Me.intVDCModoISA
        End Get
        Set(ByVal value As Integer)
            Me.intVDCModoISA = value
        End Set
    End Property
    Public Property VDCAtividade() As Integer
        Get
            Return Me.intVDCAtividade
        End Get
        Set(ByVal value As Integer)
            Me.intVDCAtividade = value
        End Set
    End Property
    Public Property VDCSireneInterna() As Integer
        Get
            Return Me.intVDCSireneInterna
        End Get
        Set(ByVal value As Integer)
            Me.intVDCSireneInterna = value
        End Set
    End Property
    ''' <summary>
    ''' A Double, like TempoQS and TempoQL. A whole number set here is held as a Double, so 5
    ''' becomes 5.0.
    ''' </summary>
    Public Property VDCFiltro() As Double
        Get
            Return Me.dblVDCFiltro
        End Get
        Set(ByVal value As Double)
            Me.dblVDCFiltro = value
        End Set
    End Property
    Public Property VDCPrescaler() As Integer
        Get
            Return Me.intVDCPrescaler
        End Get
        Set(ByVal value As Integer)
            Me.intVDCPrescaler = value
        End Set
    End Property
    ''' <summary>
    ''' VDCTon and VDCToff are separate Integers. Nothing here relates them to each other or to
    ''' VDCPrescaler, so any combination is stored as given.
    ''' </summary>
    Public Property VDCTon() As Integer
        Get
            Return Me.intVDCTon
        End Get
        Set(ByVal value As Integer)
            Me.intVDCTon = value
        End Set
    End Property
    Public Property VDCToff() As Integer
        Get
            Return Me.intVDCToff
        End Get
        Set(ByVal value As Integer)
            Me.intVDCToff = value
        End Set
    End Property
    Public Property VDCRCX4() As Integer
        Get
            Return Me.intVDCRCX4
        End Get
        Set(ByVal value As Integer)
            Me.intVDCRCX4 = value
        End Set
    End Property
    Public Property VDCRCX5() As Integer
        Get
            Return Me.intVDCRCX5
        End Get
        Set(ByVal value As Integer)
            Me.intVDCRCX5 = value
        End Set
    End Property
    Public Property VDCRCX6() As Integer
        Get
            Return Me.intVDCRCX6
        End Get
        Set(ByVal value As Integer)
            Me.intVDCRCX6 = value
        End Set
    End Property
    Public Property VDCE1() As Integer
        Get
            Return Me.intVDCE1
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE1 = value
        End Set
    End Property
    Public Property VDCE2() As Integer
        Get
            Return Me.intVDCE2
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE2 = value
        End Set
    End Property
    Public Property VDCE3() As Integer
        Get
            Return Me.intVDCE3
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE3 = value
        End Set
    End Property
    Public Property VDCE4() As Integer
        Get
            Return Me.intVDCE4
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE4 = value
        End Set
    End Property
    Public Property VDCE5() As Integer
        Get
            Return Me.intVDCE5
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE5 = value
        End Set
    End Property
    Public Property VDCE6() As Integer
        Get
            Return Me.intVDCE6
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE6 = value
        End Set
    End Property
    Public Property VDCE7() As Integer
        Get
            Return Me.intVDCE7
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE7 = value
        End Set
    End Property
    Public Property VDCE8() As Integer
        Get
            Return Me.intVDCE8
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE8 = value
        End Set
    End Property
    Public Property VDCE9() As Integer
        Get
            Return Me.intVDCE9
        End Get
        Set(ByVal value As Integer)
            Me.intVDCE9 = value
        End Set
    End Property
    Public Property VDCJanelaTeclado() As Integer
        Get
            Return Me.intVDCJanelaTeclado
        End Get
        Set(ByVal value As Integer)
            Me.intVDCJanelaTeclado = value
        End Set
    End Property
    ''' <summary>
    ''' An Integer like the rest, not a Boolean. fcObterAnunciador reads it with CInt, so any whole
    ''' number in the column comes back here unchanged.
    ''' </summary>
    Public Property VDCHabilitado() As Integer
        Get
            Return Me.intVDCHabilitado
        End Get
        Set(ByVal value As Integer)
            Me.intVDCHabilitado = value
        End Set
    End Property
    Public Property VACModoISA() As Integer
        Get
            Return Me.intVACModoISA
        End Get
        Set(ByVal value As Integer)
            Me.intVACModoISA = value
        End Set
    End Property
    Public Property VACAtividade() As Integer
        Get
            Return Me.intVACAtividade
        End Get
        Set(ByVal value As Integer)
            Me.intVACAtividade = value
        End Set
    End Property
    Public Property VACSireneInterna() As Integer
        Get
            Return Me.intVACSireneInterna
        End Get
        Set(ByVal value As Integer)
            Me.intVACSireneInterna = value
        End Set
    End Property
    Public Property VACFiltro() As Double
        Get
            Return Me.dblVACFiltro
        End Get
        Set(ByVal value As Double)
            Me.dblVACFiltro = value
        End Set
    End Property
    Public Property VACPrescaler() As Integer
        Get
            Return Me.intVACPrescaler
        End Get
        Set(ByVal value As Integer)
            Me.intVACPrescaler = value
        End Set
    End Property
    Public Property VACTon() As Integer
        Get
            Return Me.intVACTon
        End Get
        Set(ByVal value As Integer)
            Me.intVACTon = value
        End Set
    End Property
    Public Property VACToff() As Integer
        Get
            Return Me.intVACToff
        End Get
        Set(ByVal value As Integer)
            Me.intVACToff = value
        End Set
    End Property
    Public Property VACRCX4() As Integer
        Get
            Return Me.intVACRCX4
        End Get
        Set(ByVal value As Integer)
            Me.intVACRCX4 = value
        End Set
    End Property
    Public Property VACRCX5() As Integer
        Get
            Return Me.intVACRCX5
        End Get
        Set(ByVal value As Integer)
            Me.intVACRCX5 = value
        End Set
    End Property
    Public Property VACRCX6() As Integer
        Get
            Return Me.intVACRCX6
        End Get
        Set(ByVal value As Integer)
            Me.intVACRCX6 = value
        End Set
    End Property
    Public Property VACE1() As Integer
        Get
            Return Me.intVACE1
        End Get
        Set(ByVal value As Integer)
            Me.intVACE1 = value
        End Set
    End Property
    Public Property VACE2() As Integer
        Get
            Return Me.intVACE2
        End Get
        Set(ByVal value As Integer)
            Me.intVACE2 = value
        End Set
    End Property
    Public Property VACE3() As Integer
        Get
            Return Me.intVACE3
        End Get
        Set(ByVal value As Integer)
            Me.intVACE3 = value
        End Set
    End Property
    Public Property VACE4() As Integer
        Get
            Return Me.intVACE4
        End Get
        Set(ByVal value As Integer)
            Me.intVACE4 = value
        End Set
    End Property
    Public Property VACE5() As Integer
        Get
            Return Me.intVACE5
        End Get
        Set(ByVal value As Integer)
            Me.intVACE5 = value
        End Set
    End Property
    Public Property VACE6() As Integer
        Get
            Return Me.intVACE6
        End Get
        Set(ByVal value As Integer)
            Me.intVACE6 = value
        End Set
    End Property
    Public Property VACE7() As Integer
        Get
            Return Me.intVACE7
        End Get
        Set(ByVal value As Integer)
            Me.intVACE7 = value
        End Set
    End Property
    Public Property VACE8() As Integer
        Get
            Return Me.intVACE8
        End Get
        Set(ByVal value As Integer)
            Me.intVACE8 = value
        End Set
    End Property
    Public Property VACE9() As Integer
        Get
            Return Me.intVACE9
        End Get
        Set(ByVal value As Integer)
            Me.intVACE9 = value
        End Set
    End Property
    Public Property VACJanelaTeclado() As Integer
        Get
            Return Me.intVACJanelaTeclado
        End Get
        Set(ByVal value As Integer)
            Me.intVACJanelaTeclado = value
        End Set
    End Property
    ''' <summary>
    ''' The last property. It maps to the last column of every SQL list in this class.
    ''' </summary>
    Public Property VACHabilitado() As Integer
        Get
            Return Me.intVACHabilitado
        End Get
        Set(ByVal value As Integer)
            Me.intVACHabilitado = value
        End Set
    End Property


    ''' <summary>
    ''' Overwrites every stored setting of the row matching NomeProjeto and IDAnunciador with the
    ''' current property values. The count returned by ExecuteNonQuery is not checked, so the method
    ''' returns True whenever the statement ran, including when no row matched. With an IDAnunciador
    ''' that does not exist, the call succeeds and changes nothing. On any failure the user sees
    ''' message 55 of vetTextosIdioma, the full exception is appended to error.log, and the result
    ''' is False.
    ''' </summary>
    Public Function fcAtualizarAnunciador() As Boolean

        ' Declared without values. Unlike the other methods, which create their connection at
        ' declaration, this one builds it inside the Try.
        Dim cmdAnunciador As OleDbCommand
        Dim strConexao As String
        Dim cnxAnunciador As OleDbConnection

        ' Everything from building the connection string to closing the connection is inside this
        ' Try, so a failure at any step ends in the same Catch with message 55.
        Try
            ' The same connection string is repeated in every method of this class. The provider,
            ' the database password and the file name have to be changed in all of them together.
            ' The database file and error.log both live in g_DataFilesFolder.
            strConexao = "Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb"
            ' Creating the connection does not open it. The file is not touched until Open further
            ' down.
            cnxAnunciador = New OleDbConnection(strConexao)
            ' CreateCommand returns a command already tied to this connection, so this method
            ' needs no Connection assignment. The other methods set .Connection inside a With
            ' block instead.
            cmdAnunciador = cnxAnunciador.CreateCommand()
            ' NomeProjeto is not in the SET list, so this method cannot move a panel to another
            ' project. The two key placeholders sit in the WHERE clause, after all the SET
            ' placeholders.
            cmdAnunciador.CommandText = "update Anunciador set " _
                            & "NomeAnunciador = @NomeAnunciador, " _
                            & "Modelo = @Modelo, " _
                            & "QtdePontos = @QtdePontos, " _
                            & "Formacao = @Formacao, " _
                            & "FormacaoV = @FormacaoV, " _
                            & "FormacaoH = @FormacaoH, " _
                            & "ConfigTeclado = @ConfigTeclado, " _
                            & "SLAutomatica = @SLAutomatica, " _
                            & "SLSimultanea = @SLSimultanea, " _
                            & "TesteLuminoso = @TesteLuminoso, " _
                            & "TesteFuncional = @TesteFuncional, " _
                            & "TesteLuminosoSonoro = @TesteLuminosoSonoro, " _
                            & "SleepSonoro = @SleepSonoro, " _
                            & "SleepLuminoso = @SleepLuminoso, " _
                            & "SleepRemoto = @SleepRemoto, " _
                            & "SireneInterna = @SireneInterna, " _
                            & "EntradaLogica = @EntradaLogica, " _
                            & "MestreSincLeds = @MestreSincLeds, " _
                            & "RCX4Energ = @RCX4Energ, " _
                            & "RCX5Energ = @RCX5Energ, " _
                            & "RCX6Energ = @RCX6Energ, " _
                            & "E1Energ = @E1Energ, " _
                            & "E2Energ = @E2Energ, " _
                            & "E3Energ = @E3Energ, " _
                            & "E4Energ = @E4Energ, " _
                            & "E5Energ = @E5Energ, " _
                            & "E6Energ = @E6Energ, " _
                            & "E7Energ = @E7Energ, " _
                            & "E8Energ = @E8Energ, " _
                            & "E9Energ = @E9Energ, " _
                            & "RCX4Q = @RCX4Q, " _
                            & "RCX4QLQS = @RCX4QLQS, " _
                            & "RCX4RE = @RCX4RE, " _
                            & "RCX5Q = @RCX5Q, " _
                            & "RCX5QLQS = @RCX5QLQS, " _
                            & "RCX5RE = @RCX5RE, " _
                            & "RCX6Q = @RCX6Q, " _
                            & "RCX6QLQS = @RCX6QLQS, " _
                            & "RCX6RE = @RCX6RE, " _
                            & "E1Q = @E1Q, " _
                            & "E1QLQS = @E1QLQS, " _
                            & "E2Q = @E2Q, " _
                            & "E2QLQS = @E2QLQS, " _
                            & "E3Q = @E3Q, " _
                            & "E3QLQS = @E3QLQS, " _
                            & "E4Q = @E4Q, " _
                            & "E4QLQS = @E4QLQS, " _
                            & "E5Q = @E5Q, " _
                            & "E5QLQS = @E5QLQS, " _
                            & "E6Q = @E6Q, " _
                            & "E6QLQS = @E6QLQS, " _
                            & "E7Q = @E7Q, " _
                            & "E7QLQS = @E7QLQS, " _
                            & "E8Q = @E8Q, " _
                            & "E8QLQS = @E8QLQS, " _
                            & "E9Q = @E9Q, " _
                            & "E9QLQS = @E9QLQS, " _
                            & "AlarmeQuitante = @AlarmeQuitante, " _
                            & "RegistroEventos = @RegistroEventos, " _
                            & "RTC = @RTC, " _
                            & "RTCSinc = @RTCSinc, " _
                            & "IRIGB = @IRIGB, " _
                            & "LedFalha = @LedFalha, " _
                            & "TempoQS = @TempoQS, " _
                            & "TempoQL = @TempoQL, " _
                            & "Modbus = @Modbus, " _
                            & "Delay485 = @Delay485, " _
                            & "EnderecoModbus = @EnderecoModbus, " _
                            & "VelocidadeModbus = @VelocidadeModbus, " _
                            & "ParidadeModbus = @ParidadeModbus, " _
                            & "BitsDadosModbus = @BitsDadosModbus, " _
                            & "StopBitsModbus = @StopBitsModbus, " _
                            & "VDCModoISA = @VDCModoISA, " _
                            & "VDCAtividade = @VDCAtividade, " _
                            & "VDCSireneInterna = @VDCSireneInterna, " _
                            & "VDCFiltro = @VDCFiltro, " _
                            & "VDCPrescaler = @VDCPrescaler, " _
                            & "VDCTon = @VDCTon, " _
                            & "VDCToff = @VDCToff, " _
                            & "VDCRCX4 = @VDCRCX4, " _
                            & "VDCRCX5 = @VDCRCX5, " _
                            & "VDCRCX6 = @VDCRCX6, " _
                            & "VDCE1 = @VDCE1, " _
                            & "VDCE2 = @VDCE2, " _
                            & "VDCE3 = @VDCE3, " _
                            & "VDCE4 = @VDCE4, " _
                            & "VDCE5 = @VDCE5, " _
                            & "VDCE6 = @VDCE6, " _
                            & "VDCE7 = @VDCE7, " _
                            & "VDCE8 = @VDCE8, " _
                            & "VDCE9 = @VDCE9, " _
                            & "VDCJanelaTeclado = @VDCJanelaTeclado, " _
                            & "VDCHabilitado = @VDCHabilitado, " _
                            & "VACModoISA = @VACModoISA, " _
                            & "VACAtividade = @VACAtividade, " _
                            & "VACSireneInterna = @VACSireneInterna, " _
                            & "VACFiltro = @VACFiltro, " _
                            & "VACPrescaler = @VACPrescaler, " _
                            & "VACTon = @VACTon, " _
                            & "VACToff = @VACToff, " _
                            & "VACRCX4 = @VACRCX4, " _
                            & "VACRCX5 = @VACRCX5, " _
                            & "VACRCX6 = @VACRCX6, " _
                            & "VACE1 = @VACE1, " _
                            & "VACE2 = @VACE2, " _
                            & "VACE3 = @VACE3, " _
                            & "VACE4 = @VACE4, " _
                            & "VACE5 = @VACE5, " _
                            & "VACE6 = @VACE6, " _
                            & "VACE7 = @VACE7, " _
                            & "VACE8 = @VACE8, " _
                            & "VACE9 = @VACE9, " _
                            & "VACJanelaTeclado = @VACJanelaTeclado, " _
                            & "VACHabilitado = @VACHabilitado " _
                            & "where NomeProjeto = @NomeProjeto AND IDAnunciador = @IDAnunciador"

            ' OleDb with the Jet provider binds parameters by position, not by name; the names
            ' given here are only labels. The Add calls must follow the exact order in which
            ' placeholders appear in CommandText. That is why @NomeProjeto and @IDAnunciador are
            ' added last, matching the WHERE clause. If a column is inserted into the SET list
            ' without adding its parameter at the same position, every later value shifts into the
            ' wrong column. Where the shifted types still fit, no error is raised.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@NomeAnunciador", OleDbType.Char, 50))
            ' For string parameters, Size limits what is sent: 8 characters for Modelo and 50 for
            ' the names and Formacao. A longer value is cut to that length before it reaches the
            ' database.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@Modelo", OleDbType.Char, 8))
            ' Integer parameters take no size; what matters is the slot. QtdePontos is the third
            ' Add, so its value goes to the third placeholder of the SET list. The whole command
            ' binds 116 values: 114 settings, then the two keys.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@QtdePontos", OleDbType.Integer))
            ' Formacao is the last text value of the SET list. After it, the only text parameter
            ' is @NomeProjeto in the WHERE clause.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@Formacao", OleDbType.Char, 50))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@FormacaoV", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@FormacaoH", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@ConfigTeclado", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@SLAutomatica", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@SLSimultanea", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@TesteLuminoso", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@TesteFuncional", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@TesteLuminosoSonoro", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@SleepSonoro", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@SleepLuminoso", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@SleepRemoto", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@SireneInterna", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@EntradaLogica", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@MestreSincLeds", OleDbType.Integer))
            ' RCX4Energ is value 19. From here, the three relay Energ values come before the nine
            ' input Energ values, matching the SET list rather than the order in which the fields
            ' are declared.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX4Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX5Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX6Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E1Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E2Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E3Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E4Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E5Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E6Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E7Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E8Energ", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E9Energ", OleDbType.Integer))
            ' The relay Q, QLQS and RE values take slots 31 to 39. The input Q and QLQS pairs then
            ' take slots 40 to 57.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX4Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX4QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX4RE", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX5Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX5QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX5RE", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX6Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX6QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RCX6RE", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E1Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E1QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E2Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E2QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E3Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E3QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E4Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E4QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E5Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E5QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E6Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E6QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E7Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E7QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E8Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E8QLQS", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E9Q", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@E9QLQS", OleDbType.Integer))
            ' AlarmeQuitante, at slot 58, begins the stretch whose order matches the field
            ' declarations through to the end of the VAC block.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@AlarmeQuitante", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RegistroEventos", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RTC", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@RTCSinc", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@IRIGB", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@LedFalha", OleDbType.Integer))
            ' Slots 64 and 65. Together with VDCFiltro at 76 and VACFiltro at 97, they are the
            ' four Double parameters of this command.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@TempoQS", OleDbType.Double))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@TempoQL", OleDbType.Double))
            ' Modbus is slot 66. The six serial values follow at 67 to 72, just before the VDC
            ' block.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@Modbus", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@Delay485", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@EnderecoModbus", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VelocidadeModbus", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@ParidadeModbus", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@BitsDadosModbus", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@StopBitsModbus", OleDbType.Integer))
            ' The VDC block begins at slot 73. Its 21 Add calls end with @VDCHabilitado at 93.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCModoISA", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCAtividade", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCSireneInterna", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCFiltro", OleDbType.Double))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCPrescaler", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCTon", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCToff", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCRCX4", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCRCX5", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCRCX6", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE1", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE2", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE3", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE4", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE5", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE6", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE7", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE8", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCE9", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCJanelaTeclado", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VDCHabilitado", OleDbType.Integer))
            ' VACModoISA, at slot 94, starts the VAC block. Each VAC parameter sits exactly 21
            ' slots after its VDC twin.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACModoISA", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACAtividade", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACSireneInterna", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACFiltro", OleDbType.Double))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACPrescaler", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACTon", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACToff", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACRCX4", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACRCX5", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACRCX6", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE1", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE2", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE3", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE4", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE5", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE6", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE7", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE8", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACE9", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACJanelaTeclado", OleDbType.Integer))
            cmdAnunciador.Parameters.Add(New OleDbParameter("@VACHabilitado", OleDbType.Integer))
            ' @NomeProjeto is declared Char of 50 here, as in every method of this class except
            ' fcObterIDAnunciador, which declares its key parameters as VarChar.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
            ' Slot 116, the last placeholder, matching IDAnunciador at the end of the WHERE
            ' clause.
            cmdAnunciador.Parameters.Add(New OleDbParameter("@IDAnunciador", OleDbType.Integer))

            ' Looking a parameter up by name only finds its object; the position fixed above is
            ' what counts when the command runs. A string property left as Nothing gives its
            ' parameter no value, and the command then fails into the Catch below.
            cmdAnunciador.Parameters("@NomeAnunciador").Value = NomeAnunciador
            ' Every value is read from the properties at this moment. Changes made to the object
            ' after the method returns are not saved until it runs again.
            cmdAnunciador.Parameters("@Modelo").Value = Modelo
            cmdAnunciador.Parameters("@QtdePontos").Value = QtdePontos
            cmdAnunciador.Parameters("@Formacao").Value = Formacao
            cmdAnunciador.Parameters("@FormacaoV").Value = FormacaoV
            cmdAnunciador.Parameters("@FormacaoH").Value = FormacaoH
            cmdAnunciador.Parameters("@ConfigTeclado").Value = ConfigTeclado
            cmdAnunciador.Parameters("@SLAutomatica").Value = SLAutomatica
            cmdAnunciador.Parameters("@SLSimultanea").Value = SLSimultanea
            cmdAnunciador.Parameters("@TesteLuminoso").Value = TesteLuminoso
            cmdAnunciador.Parameters("@TesteFuncional").Value = TesteFuncional
            cmdAnunciador.Parameters("@TesteLuminosoSonoro").Value = TesteLuminosoSonoro
            cmdAnunciador.Parameters("@SleepSonoro").Value = SleepSonoro
            cmdAnunciador.Parameters("@SleepLuminoso").Value = SleepLuminoso
            cmdAnunciador.Parameters("@SleepRemoto").Value = SleepRemoto
            cmdAnunciador.Parameters("@SireneInterna").Value = SireneInterna
            cmdAnunciador.Parameters("@EntradaLogica").Value = EntradaLogica
            cmdAnunciador.Parameters("@MestreSincLeds").Value = MestreSincLeds
            cmdAnunciador.Parameters("@RCX4Energ").Value = RCX4Energ
            cmdAnunciador.Parameters("@RCX5Energ").Value = RCX5Energ
            cmdAnunciador.Parameters("@RCX6Energ").Value = RCX6Energ
            cmdAnunciador.Parameters("@E1Energ").Value = E1Energ
            cmdAnunciador.Parameters("@E2Energ").Value = E2Energ
            cmdAnunciador.Parameters("@E3Energ").Value = E3Energ
            cmdAnunciador.Parameters("@E4Energ").Value = E4Energ
            cmdAnunciador.Parameters("@E5Energ").Value = E5Energ
            cmdAnunciador.Parameters("@E6Energ").Value = E6Energ
            cmdAnunciador.Parameters("@E7Energ").Value = E7Energ
            cmdAnunciador.Parameters("@E8Energ").Value = E8Energ
            cmdAnunciador.Parameters("@E9Energ").Value = E9Energ
            cmdAnunciador.Parameters("@RCX4Q").Value = RCX4Q
            cmdAnunciador.Parameters("@RCX4QLQS").Value = RCX4QLQS
            cmdAnunciador.Parameters("@RCX4RE").Value = RCX4RE
            cmdAnunciador.Parameters("@RCX5Q").Value = RCX5Q
            cmdAnunciador.Parameters("@RCX5QLQS").Value = RCX5QLQS
            cmdAnunciador.Parameters("@RCX5RE").Value = RCX5RE
            cmdAnunciador.Parameters("@RCX6Q").Value = RCX6Q
            cmdAnunciador.Parameters("@RCX6QLQS").Value = RCX6QLQS
            cmdAnunciador.Parameters("@RCX6RE").Value = RCX6RE
            cmdAnunciador.Parameters("@E1Q").Value = E1Q
            cmdAnunciador.Parameters("@E1QLQS").Value = E1QLQS
            cmdAnunciador.Parameters("@E2Q").Value = E2Q
            cmdAnunciador.Parameters("@E2QLQS").Value = E2QLQS
            cmdAnunciador.Parameters("@E3Q").Value = E3Q
            cmdAnunciador.Parameters("@E3QLQS").Value = E3QLQS
            cmdAnunciador.Parameters("@E4Q").Value = E4Q
            cmdAnunciador.Parameters("@E4QLQS").Value = E4QLQS
            cmdAnunciador.Parameters("@E5Q").Value = E5Q
            cmdAnunciador.Parameters("@E5QLQS").Value = E5QLQS
            cmdAnunciador.Parameters("@E6Q").Value = E6Q
            cmdAnunciador.Parameters("@E6QLQS").Value = E6QLQS
            cmdAnunciador.Parameters("@E7Q").Value = E7Q
            cmdAnunciador.Parameters("@E7QLQS").Value = E7QLQS
            cmdAnunciador.Parameters("@E8Q").Value = E8Q
            cmdAnunciador.Parameters("@E8QLQS").Value = E8QLQS
            cmdAnunciador.Parameters("@E9Q").Value = E9Q
            cmdAnunciador.Parameters("@E9QLQS").Value = E9QLQS
            cmdAnunciador.Parameters("@AlarmeQuitante").Value = AlarmeQuitante
            cmdAnunciador.Parameters("@RegistroEventos").Value = RegistroEventos
            cmdAnunciador.Parameters("@RTC").Value = RTC
            cmdAnunciador.Parameters("@RTCSinc").Value = RTCSinc
            cmdAnunciador.Parameters("@IRIGB").Value = IRIGB
            cmdAnunciador.Parameters("@LedFalha").Value = LedFalha
            ' The Double value is passed as it stands into a parameter declared Double, so 0.25 is
            ' sent as 0.25 and not rounded.
            cmdAnunciador.Parameters("@TempoQS").Value = TempoQS
            cmdAnunciador.Parameters("@TempoQL").Value = TempoQL
            cmdAnunciador.Parameters("@Modbus").Value = Modbus
            cmdAnunciador.Parameters("@Delay485").Value = Delay485
            cmdAnunciador.Parameters("@EnderecoModbus").Value = EnderecoModbus
            cmdAnunciador.Parameters("@VelocidadeModbus").Value = VelocidadeModbus
            cmdAnunciador.Parameters("@ParidadeModbus").Value = ParidadeModbus
            cmdAnunciador.Parameters("@BitsDadosModbus").Value = BitsDadosModbus
            cmdAnunciador.Parameters("@StopBitsModbus").Value = StopBitsModbus
            cmdAnunciador.Parameters("@VDCModoISA").Value = VDCModoISA
            cmdAnunciador.Parameters("@VDCAtividade").Value = VDCAtividade
            cmdAnunciador.Parameters("@VDCSireneInterna").Value = VDCSireneInterna
            cmdAnunciador.Parameters("@VDCFiltro").Value = VDCFiltro
            cmdAnunciador.Parameters("@VDCPrescaler").Value = VDCPrescaler
            cmdAnunciador.Parameters("@VDCTon").Value = VDCTon
            cmdAnunciador.Parameters("@VDCToff").Value = VDCToff
            cmdAnunciador.Parameters("@VDCRCX4").Value = VDCRCX4
            cmdAnunciador.Parameters("@VDCRCX5").Value = VDCRCX5
            cmdAnunciador.Parameters("@VDCRCX6").Value = VDCRCX6
            cmdAnunciador.Parameters("@VDCE1").Value = VDCE1
            cmdAnunciador.Parameters("@VDCE2").Value = VDCE2
            cmdAnunciador.Parameters("@VDCE3").Value = VDCE3
            cmdAnunciador.Parameters("@VDCE4").Value = VDCE4
            cmdAnunciador.Parameters("@VDCE5").Value = VDCE5
            cmdAnunciador.Parameters("@VDCE6").Value = VDCE6
            cmdAnunciador.Parameters("@VDCE7").Value = VDCE7
            cmdAnunciador.Parameters("@VDCE8").Value = VDCE8
            cmdAnunciador.Parameters("@VDCE9").Value = VDCE9
            cmdAnunciador.Parameters("@VDCJanelaTeclado").Value = VDCJanelaTeclado
            cmdAnunciador.Parameters("@VDCHabilitado").Value = VDCHabilitado
            cmdAnunciador.Parameters("@VACModoISA").Value = VACModoISA
            cmdAnunciador.Parameters("@VACAtividade").Value = VACAtividade
            cmdAnunciador.Parameters("@VACSireneInterna").Value = VACSireneInterna
            cmdAnunciador.Parameters("@VACFiltro").Value = VACFiltro
            cmdAnunciador.Parameters("@VACPrescaler").Value = VACPrescaler
            cmdAnunciador.Parameters("@VACTon").Value = VACTon
            cmdAnunciador.Parameters("@VACToff").Value = VACToff
            cmdAnunciador.Parameters("@VACRCX4").Value = VACRCX4
            cmdAnunciador.Parameters("@VACRCX5").Value = VACRCX5
            cmdAnunciador.Parameters("@VACRCX6").Value = VACRCX6
            cmdAnunciador.Parameters("@VACE1").Value = VACE1
            cmdAnunciador.Parameters("@VACE2").Value = VACE2
            cmdAnunciador.Parameters("@VACE3").Value = VACE3
            cmdAnunciador.Parameters("@VACE4").Value = VACE4
            cmdAnunciador.Parameters("@VACE5").Value = VACE5
            cmdAnunciador.Parameters("@VACE6").Value = VACE6
            cmdAnunciador.Parameters("@VACE7").Value = VACE7
            cmdAnunciador.Parameters("@VACE8").Value = VACE8
            cmdAnunciador.Parameters("@VACE9").Value = VACE9
            cmdAnunciador.Parameters("@VACJanelaTeclado").Value = VACJanelaTeclado
            cmdAnunciador.Parameters("@VACHabilitado").Value = VACHabilitado
            ' If IDAnunciador still holds 0, as after either constructor with no ID set, the WHERE
            ' clause asks for ID 0 in this project. When no such row exists, the statement
            ' completes and changes nothing.
            cmdAnunciador.Parameters("@NomeProjeto").Value = NomeProjeto
            cmdAnunciador.Parameters("@IDAnunciador").Value = IDAnunciador

            ' The connection is opened only for this one statement and closed right after it. The
            ' ID stays whatever the object held, since this statement only reads it in the WHERE
            ' clause.
            cnxAnunciador.Open()
            ' If this throws, the Close below is skipped and control goes to the Catch. The
            ' Dispose in Finally then releases the connection that is still open.
            cmdAnunciador.ExecuteNonQuery()
            ' Close comes before the result is set, so True is returned only after the connection
            ' has been closed without an error.
            cnxAnunciador.Close()

            ' Assigning to the function name sets the result without leaving the method, so
            ' Finally still runs afterwards.
            fcAtualizarAnunciador = True
        Catch exErro As Exception
            ' This failure path is shared by every method in this class: a modal message box
            ' first, then an append to error.log. Because it shows a dialog, these methods expect
            ' to run where the UI can display one. The exception is not rethrown, so the caller
            ' only sees the False result.
            MsgBox(vetTextosIdioma(55) & " " & exErro.Message, MsgBoxStyle.Critical, strNomeSoftware)
            ' True as the second argument appends to the log instead of replacing it. Every method
            ' writes this file with UnicodeEncoding. Keeping that encoding the same everywhere
            ' matters, because all of them append to the one file.
            Dim objSW As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding)
            ' Each entry starts with Now in the current culture's date and time format, then the
            ' same message text the user saw, then exErro.ToString. ToString includes the
            ' exception type and stack trace, not only the message shown in the dialog.
            objSW.WriteLine(Now & "  -  " & vetTextosIdioma(55) & " " & exErro.ToString)
            ' Close flushes the line and releases the file. If opening or writing the log throws,
            ' that new exception is not caught here: Finally still runs, and the exception then
            ' leaves the method.
            objSW.Close()
            ' Set only after the dialog and the log write have finished. The caller learns only
            ' False, not which step failed.
            fcAtualizarAnunciador = False
        Finally
            ' Runs on success and on failure alike. On the success path the connection is already
            ' closed, and Dispose simply releases the object.
            cnxAnunciador.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Adds a new row for NomeProjeto holding all current settings. IDAnunciador is not in the
    ''' column list, so the object's IDAnunciador is neither used nor updated here.
    ''' fcObterIDAnunciador reads it back afterwards by project and name. No check for an existing
    ''' NomeAnunciador is made in this method; fcVerificaExisteAnunciador performs that lookup
    ''' separately. On failure it shows message 31, logs the exception and returns False.
    ''' </summary>
    Public Function fcInserirAnunciador() As Boolean
        ' Created before the Try so that the Finally can reach it on every path. The connection
        ' text is the same as in fcAtualizarAnunciador.
        Dim cnxAnunciador As New OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
        ' Created empty. The With block attaches the connection and the SQL, and the parameters
        ' are added to this command's own collection.
        Dim cmdInserir As New OleDbCommand
        Try
            With cmdInserir
                .Connection = cnxAnunciador
                ' Text is the default CommandType of a new command, so this line only makes the
                ' setting explicit.
                .CommandType = CommandType.Text
                ' The column list and the Values list must stay in the same order, because each
                ' value is matched to its column by position.
                .CommandText = "Insert into Anunciador " _
                & "(NomeProjeto," _
                & "NomeAnunciador," _
                & "Modelo," _
                & "QtdePontos," _
                & "Formacao," _
                & "FormacaoV," _
                & "FormacaoH," _
                & "ConfigTeclado," _
                & "SLAutomatica," _
                & "SLSimultanea," _
                & "TesteLuminoso," _
                & "TesteFuncional," _
                & "TesteLuminosoSonoro," _
                & "SleepSonoro," _
                & "SleepLuminoso," _
                & "SleepRemoto," _
                & "SireneInterna," _
                & "EntradaLogica," _
                & "MestreSincLeds," _
                & "RCX4Energ," _
                & "RCX5Energ," _
                & "RCX6Energ," _
                & "E1Energ," _
                & "E2Energ," _
                & "E3Energ," _
                & "E4Energ," _
                & "E5Energ," _
                & "E6Energ," _
                & "E7Energ," _
                & "E8Energ," _
                & "E9Energ," _
                & "RCX4Q," _
                & "RCX4QLQS," _
                & "RCX4RE," _
                & "RCX5Q," _
                & "RCX5QLQS," _
                & "RCX5RE," _
                & "RCX6Q," _
                & "RCX6QLQS," _
                & "RCX6RE," _
                & "E1Q," _
                & "E1QLQS," _
                & "E2Q," _
                & "E2QLQS," _
                & "E3Q," _
                & "E3QLQS," _
                & "E4Q," _
                & "E4QLQS," _
                & "E5Q," _
                & "E5QLQS," _
                & "E6Q," _
                & "E6QLQS," _
                & "E7Q," _
                & "E7QLQS," _
                & "E8Q," _
                & "E8QLQS," _
                & "E9Q," _
                & "E9QLQS," _
                & "AlarmeQuitante," _
                & "RegistroEventos," _
                & "RTC," _
                & "RTCSinc," _
                & "IRIGB," _
                & "LedFalha," _
                & "TempoQS," _
                & "TempoQL," _
                & "Modbus," _
                & "Delay485," _
                & "EnderecoModbus," _
                & "VelocidadeModbus," _
                & "ParidadeModbus," _
                & "BitsDadosModbus," _
                & "StopBitsModbus," _
                & "VDCModoISA," _
                & "VDCAtividade," _
                & "VDCSireneInterna," _
                & "VDCFiltro," _
                & "VDCPrescaler," _
                & "VDCTon," _
                & "VDCToff," _
                & "VDCRCX4," _
                & "VDCRCX5," _
                & "VDCRCX6," _
                & "VDCE1," _
                & "VDCE2," _
                & "VDCE3," _
                & "VDCE4," _
                & "VDCE5," _
                & "VDCE6," _
                & "VDCE7," _
                & "VDCE8," _
                & "VDCE9," _
                & "VDCJanelaTeclado," _
                & "VDCHabilitado," _
                & "VACModoISA," _
                & "VACAtividade," _
                & "VACSireneInterna," _
                & "VACFiltro," _
                & "VACPrescaler," _
                & "VACTon," _
                & "VACToff," _
                & "VACRCX4," _
                & "VACRCX5," _
                & "VACRCX6," _
                & "VACE1," _
                & "VACE2," _
                & "VACE3," _
                & "VACE4," _
                & "VACE5," _
                & "VACE6," _
                & "VACE7," _
                & "VACE8," _
                & "VACE9," _
                & "VACJanelaTeclado," _
                & "VACHabilitado) " _
                & "Values(@NomeProjeto,@NomeAnunciador,@Modelo,@QtdePontos,@Formacao,@FormacaoV,@FormacaoH,@ConfigTeclado,@SLAutomatica,@SLSimultanea,@TesteLuminoso,@TesteFuncional,@TesteLuminosoSonoro,@SleepSonoro,@SleepLuminoso,@SleepRemoto,@SireneInterna,@EntradaLogica,@MestreSincLeds,@RCX4Energ,@RCX5Energ,@RCX6Energ,@E1Energ,@E2Energ,@E3Energ,@E4Energ,@E5Energ,@E6Energ,@E7Energ,@E8Energ,@E9Energ,@RCX4Q,@RCX4QLQS,@RCX4RE,@RCX5Q,@RCX5QLQS,@RCX5RE,@RCX6Q,@RCX6QLQS,@RCX6RE,@E1Q,@E1QLQS,@E2Q,@E2QLQS,@E3Q,@E3QLQS,@E4Q,@E4QLQS,@E5Q,@E5QLQS,@E6Q,@E6QLQS,@E7Q,@E7QLQS,@E8Q,@E8QLQS,@E9Q,@E9QLQS,@AlarmeQuitante,@RegistroEventos,@RTC,@RTCSinc,@IRIGB,@LedFalha,@TempoQS,@TempoQL,@Modbus,@Delay485,@EnderecoModbus,@VelocidadeModbus,@ParidadeModbus,@BitsDadosModbus,@StopBitsModbus,@VDCModoISA,@VDCAtividade,@VDCSireneInterna,@VDCFiltro,@VDCPrescaler,@VDCTon,@VDCToff,@VDCRCX4,@VDCRCX5,@VDCRCX6,@VDCE1,@VDCE2,@VDCE3,@VDCE4,@VDCE5,@VDCE6,@VDCE7,@VDCE8,@VDCE9,@VDCJanelaTeclado,@VDCHabilitado,@VACModoISA,@VACAtividade,@VACSireneInterna,@VACFiltro,@VACPrescaler,@VACTon,@VACToff,@VACRCX4,@VACRCX5,@VACRCX6,@VACE1,@VACE2,@VACE3,@VACE4,@VACE5,@VACE6,@VACE7,@VACE8,@VACE9,@VACJanelaTeclado,@VACHabilitado)"

                ' Binding is positional here as well. @NomeProjeto comes first because it is the
                ' first placeholder in Values(...). The order of these Add calls must equal the
                ' order of the Values list, not the order used by the UPDATE above.
                .Parameters.Add(New OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
                ' From here, the Add order equals the UPDATE's SET list exactly. The INSERT only
                ' puts @NomeProjeto in front and has no @IDAnunciador, for 115 values in all.
                ' NomeAnunciador is therefore the second value here but the first in the UPDATE.
                .Parameters.Add(New OleDbParameter("@NomeAnunciador", OleDbType.Char, 50))
                .Parameters.Add(New OleDbParameter("@Modelo", OleDbType.Char, 8))
                ' QtdePontos is the fourth value here against the third in the UPDATE. Every
                ' setting sits one slot later than in the UPDATE; TempoQS, for example, is at 65
                ' instead of 64.
                .Parameters.Add(New OleDbParameter("@QtdePontos", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@Formacao", OleDbType.Char, 50))
                .Parameters.Add(New OleDbParameter("@FormacaoV", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@FormacaoH", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@ConfigTeclado", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@SLAutomatica", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@SLSimultanea", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@TesteLuminoso", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@TesteFuncional", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@TesteLuminosoSonoro", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@SleepSonoro", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@SleepLuminoso", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@SleepRemoto", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@SireneInterna", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@EntradaLogica", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@MestreSincLeds", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX4Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX5Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX6Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E1Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E2Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E3Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E4Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E5Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E6Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E7Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E8Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E9Energ", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX4Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX4QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX4RE", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX5Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX5QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX5RE", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX6Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX6QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RCX6RE", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E1Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E1QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E2Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E2QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E3Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E3QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E4Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E4QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E5Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E5QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E6Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E6QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E7Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E7QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E8Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E8QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E9Q", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@E9QLQS", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@AlarmeQuitante", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RegistroEventos", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RTC", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@RTCSinc", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@IRIGB", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@LedFalha", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@TempoQS", OleDbType.Double))
                .Parameters.Add(New OleDbParameter("@TempoQL", OleDbType.Double))
                .Parameters.Add(New OleDbParameter("@Modbus", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@Delay485", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@EnderecoModbus", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VelocidadeModbus", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@ParidadeModbus", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@BitsDadosModbus", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@StopBitsModbus", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCModoISA", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCAtividade", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCSireneInterna", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCFiltro", OleDbType.Double))
                .Parameters.Add(New OleDbParameter("@VDCPrescaler", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCTon", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCToff", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCRCX4", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCRCX5", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCRCX6", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE1", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE2", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE3", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE4", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE5", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE6", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE7", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE8", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCE9", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCJanelaTeclado", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VDCHabilitado", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACModoISA", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACAtividade", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACSireneInterna", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACFiltro", OleDbType.Double))
                .Parameters.Add(New OleDbParameter("@VACPrescaler", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACTon", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACToff", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACRCX4", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACRCX5", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACRCX6", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE1", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE2", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE3", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE4", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE5", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE6", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE7", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE8", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACE9", OleDbType.Integer))
                .Parameters.Add(New OleDbParameter("@VACJanelaTeclado", OleDbType.Integer))
                ' The last of the 115 Add calls, matching @VACHabilitado at the end of Values(...)
                ' and VACHabilitado at the end of the column list.
                .Parameters.Add(New OleDbParameter("@VACHabilitado", OleDbType.Integer))

                ' Values are assigned by name, so the order of these lines does not matter. Only
                ' the Add order above does.
                .Parameters("@NomeProjeto").Value = NomeProjeto
                .Parameters("@NomeAnunciador").Value = NomeAnunciador
                .Parameters("@Modelo").Value = Modelo
                .Parameters("@QtdePontos").Value = QtdePontos
                .Parameters("@Formacao").Value = Formacao
                .Parameters("@FormacaoV").Value = FormacaoV
                .Parameters("@FormacaoH").Value = FormacaoH
                .Parameters("@ConfigTeclado").Value = ConfigTeclado
                .Parameters("@SLAutomatica").Value = SLAutomatica
                .Parameters("@SLSimultanea").Value = SLSimultanea
                .Parameters("@TesteLuminoso").Value = TesteLuminoso
                .Parameters("@TesteFuncional").Value = TesteFuncional
                .Parameters("@TesteLuminosoSonoro").Value = TesteLuminosoSonoro
                .Parameters("@SleepSonoro").Value = SleepSonoro
                .Parameters("@SleepLuminoso").Value = SleepLuminoso
                .Parameters("@SleepRemoto").Value = SleepRemoto
                .Parameters("@SireneInterna").Value = SireneInterna
                .Parameters("@EntradaLogica").Value = EntradaLogica
                .Parameters("@MestreSincLeds").Value = MestreSincLeds
                .Parameters("@RCX4Energ").Value = RCX4Energ
                .Parameters("@RCX5Energ").Value = RCX5Energ
                .Parameters("@RCX6Energ").Value = RCX6Energ
                .Parameters("@E1Energ").Value = E1Energ
                .Parameters("@E2Energ").Value = E2Energ
                .Parameters("@E3Energ").Value = E3Energ
                .Parameters("@E4Energ").Value = E4Energ
                .Parameters("@E5Energ").Value = E5Energ
                .Parameters("@E6Energ").Value = E6Energ
                .Parameters("@E7Energ").Value = E7Energ
                .Parameters("@E8Energ").Value = E8Energ
                .Parameters("@E9Energ").Value = E9Energ
                .Parameters("@RCX4Q").Value = RCX4Q
                .Parameters("@RCX4QLQS").Value = RCX4QLQS
                .Parameters("@RCX4RE").Value = RCX4RE
                .Parameters("@RCX5Q").Value = RCX5Q
                .Parameters("@RCX5QLQS").Value = RCX5QLQS
                .Parameters("@RCX5RE").Value = RCX5RE
                .Parameters("@RCX6Q").Value = RCX6Q
                .Parameters("@RCX6QLQS").Value = RCX6QLQS
                .Parameters("@RCX6RE").Value = RCX6RE
                .Parameters("@E1Q").Value = E1Q
                .Parameters("@E1QLQS").Value = E1QLQS
                .Parameters("@E2Q").Value = E2Q
                .Parameters("@E2QLQS").Value = E2QLQS
                .Parameters("@E3Q").Value = E3Q
                .Parameters("@E3QLQS").Value = E3QLQS
                .Parameters("@E4Q").Value = E4Q
                .Parameters("@E4QLQS").Value = E4QLQS
                .Parameters("@E5Q").Value = E5Q
                .Parameters("@E5QLQS").Value = E5QLQS
                .Parameters("@E6Q").Value = E6Q
                .Parameters("@E6QLQS").Value = E6QLQS
                .Parameters("@E7Q").Value = E7Q
                .Parameters("@E7QLQS").Value = E7QLQS
                .Parameters("@E8Q").Value = E8Q
                .Parameters("@E8QLQS").Value = E8QLQS
                .Parameters("@E9Q").Value = E9Q
                .Parameters("@E9QLQS").Value = E9QLQS
                .Parameters("@AlarmeQuitante").Value = AlarmeQuitante
                .Parameters("@RegistroEventos").Value = RegistroEventos
                .Parameters("@RTC").Value = RTC
                .Parameters("@RTCSinc").Value = RTCSinc
                .Parameters("@IRIGB").Value = IRIGB
                .Parameters("@LedFalha").Value = LedFalha
                .Parameters("@TempoQS").Value = TempoQS
                .Parameters("@TempoQL").Value = TempoQL
                .Parameters("@Modbus").Value = Modbus
                .Parameters("@Delay485").Value = Delay485
                .Parameters("@EnderecoModbus").Value = EnderecoModbus
                .Parameters("@VelocidadeModbus").Value = VelocidadeModbus
                .Parameters("@ParidadeModbus").Value = ParidadeModbus
                .Parameters("@BitsDadosModbus").Value = BitsDadosModbus
                .Parameters("@StopBitsModbus").Value = StopBitsModbus
                .Parameters("@VDCModoISA").Value = VDCModoISA
                .Parameters("@VDCAtividade").Value = VDCAtividade
                .Parameters("@VDCSireneInterna").Value = VDCSireneInterna
                .Parameters("@VDCFiltro").Value = VDCFiltro
                .Parameters("@VDCPrescaler").Value = VDCPrescaler
                .Parameters("@VDCTon").Value = VDCTon
                .Parameters("@VDCToff").Value = VDCToff
                .Parameters("@VDCRCX4").Value = VDCRCX4
                .Parameters("@VDCRCX5").Value = VDCRCX5
                .Parameters("@VDCRCX6").Value = VDCRCX6
                .Parameters("@VDCE1").Value = VDCE1
                .Parameters("@VDCE2").Value = VDCE2
                .Parameters("@VDCE3").Value = VDCE3
                .Parameters("@VDCE4").Value = VDCE4
                .Parameters("@VDCE5").Value = VDCE5
                .Parameters("@VDCE6").Value = VDCE6
                .Parameters("@VDCE7").Value = VDCE7
                .Parameters("@VDCE8").Value = VDCE8
                .Parameters("@VDCE9").Value = VDCE9
                .Parameters("@VDCJanelaTeclado").Value = VDCJanelaTeclado
                .Parameters("@VDCHabilitado").Value = VDCHabilitado
                .Parameters("@VACModoISA").Value = VACModoISA
                .Parameters("@VACAtividade").Value = VACAtividade
                .Parameters("@VACSireneInterna").Value = VACSireneInterna
                .Parameters("@VACFiltro").Value = VACFiltro
                .Parameters("@VACPrescaler").Value = VACPrescaler
                .Parameters("@VACTon").Value = VACTon
                .Parameters("@VACToff").Value = VACToff
                .Parameters("@VACRCX4").Value = VACRCX4
                .Parameters("@VACRCX5").Value = VACRCX5
                .Parameters("@VACRCX6").Value = VACRCX6
                .Parameters("@VACE1").Value = VACE1
                .Parameters("@VACE2").Value = VACE2
                .Parameters("@VACE3").Value = VACE3
                .Parameters("@VACE4").Value = VACE4
                .Parameters("@VACE5").Value = VACE5
                .Parameters("@VACE6").Value = VACE6
                .Parameters("@VACE7").Value = VACE7
                .Parameters("@VACE8").Value = VACE8
                .Parameters("@VACE9").Value = VACE9
                .Parameters("@VACJanelaTeclado").Value = VACJanelaTeclado
                .Parameters("@VACHabilitado").Value = VACHabilitado

                ' The connection is open only around ExecuteNonQuery. The count of inserted rows
                ' is not examined, and no new ID is read back on this connection.
                cnxAnunciador.Open()
                .ExecuteNonQuery()
                cnxAnunciador.Close()
            End With
            ' True here still leaves IDAnunciador at its old value, for example 0 on a new object.
            ' A following fcAtualizarAnunciador on the same object would address ID 0 until the ID
            ' is read back.
            fcInserirAnunciador = True
        Catch exErro As Exception
            ' Message 31 marks a failed insert. The same index is used for both the dialog and the
            ' log line below.
            MsgBox(vetTextosIdioma(31) & " " & exErro.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim objSW As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding)
            objSW.WriteLine(Now & "  -  " & vetTextosIdioma(31) & " " & exErro.ToString)
            objSW.Close()
            fcInserirAnunciador = False
        Finally
            cnxAnunciador.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the row keyed by NomeProjeto and IDAnunciador. This statement touches only the
    ''' Anunciador table; rows in Ponto that carry the same NomeProjeto and IDAnunciador are not
    ''' removed by this method. The method returns True even when no row matched. On failure it
    ''' shows message 54, logs the exception and returns False.
    ''' </summary>
    Public Function fcExcluirAnunciador() As Boolean

        ' The same connection text as the other methods. Only the two key values reach this
        ' command.
        Dim cnxAnunciador As New OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
        Dim cmdExcluir As New OleDbCommand
        Try
            With cmdExcluir
                .Connection = cnxAnunciador
                .CommandType = CommandType.Text
                ' The parameters below are added in the order the two placeholders appear in this
                ' WHERE clause.
                .CommandText = "DELETE FROM Anunciador WHERE NomeProjeto = @NomeProjeto AND IDAnunciador = @IDAnunciador"
                ' Only the keys are bound, so the settings held by the object play no part. An
                ' object with just NomeProjeto and IDAnunciador set is enough to delete the row.
                .Parameters.Add(New OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
                .Parameters.Add(New OleDbParameter("@IDAnunciador", OleDbType.Integer))
                ' IDAnunciador must already hold the row's ID. After fcInserirAnunciador without
                ' fcObterIDAnunciador it is still 0, so this delete would look for ID 0 and remove
                ' nothing.
                .Parameters("@NomeProjeto").Value = NomeProjeto
                .Parameters("@IDAnunciador").Value = IDAnunciador
                cnxAnunciador.Open()
                .ExecuteNonQuery()
                cnxAnunciador.Close()
            End With
            ' Reached only when ExecuteNonQuery and Close both completed. The Catch path sets no
            ' value here and returns False directly instead.
            fcExcluirAnunciador = True
        Catch exErro As Exception
            MsgBox(vetTextosIdioma(54) & " " & exErro.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim objSW As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding)
            objSW.WriteLine(Now & "  -  " & vetTextosIdioma(54) & " " & exErro.ToString)
            objSW.Close()
            ' A Return inside Catch still runs the Finally before the method exits, so the
            ' connection is disposed on this path as well.
            Return False
        Finally
            cnxAnunciador.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Loads every setting of the row keyed by NomeProjeto and IDAnunciador into this object.
    ''' NomeProjeto and IDAnunciador are inputs here and are not read back. With no matching row,
    ''' Rows(0) throws before any property is touched, and the result is False with message 32. A
    ''' NULL in any column makes its CStr, CInt or CDbl throw. Properties read before that column
    ''' then hold the new values and the rest keep their old ones, so after a False result the
    ''' object can hold a mix of both.
    ''' </summary>
    Public Function fcObterAnunciador() As Boolean

        ' The same connection text as the other methods, created before the Try so the Finally can
        ' dispose it.
        Dim cnxAnunciador As New OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
        Dim cmdBuscarAnunciador As New OleDbCommand
        Dim rowAnunciador As DataRow
        ' An instance of dsAnunciador rather than the plain DataSet that fcObterIDAnunciador uses.
        ' The row is still read through the untyped DataRow indexer, by column name.
        Dim dsAnunciadores As New dsAnunciador
        ' The adapter gets its SelectCommand from the command built below, so the same two bound
        ' keys drive the Fill.
        Dim dadAnunciador As New OleDbDataAdapter
        Try
            With cmdBuscarAnunciador
                .Connection = cnxAnunciador
                .CommandType = CommandType.Text
                ' The row is read back by column name, so the order of this select list is not
                ' tied to any parameter list. Only the two WHERE placeholders are bound by
                ' position.
                .CommandText = "SELECT " _
                & "NomeAnunciador," _
                & "Modelo," _
                & "QtdePontos," _
                & "Formacao," _
                & "FormacaoV," _
                & "FormacaoH," _
                & "ConfigTeclado," _
                & "SLAutomatica," _
                & "SLSimultanea," _
                & "TesteLuminoso," _
                & "TesteFuncional," _
                & "TesteLuminosoSonoro," _
                & "SleepSonoro," _
                & "SleepLuminoso," _
                & "SleepRemoto," _
                & "SireneInterna," _
                & "EntradaLogica," _
                & "MestreSincLeds," _
                & "RCX4Energ," _
                & "RCX5Energ," _
                & "RCX6Energ," _
                & "E1Energ," _
                & "E2Energ," _
                & "E3Energ," _
                & "E4Energ," _
                & "E5Energ," _
                & "E6Energ," _
                & "E7Energ," _
                & "E8Energ," _
                & "E9Energ," _
                & "RCX4Q," _
                & "RCX4QLQS," _
                & "RCX4RE," _
                & "RCX5Q," _
                & "RCX5QLQS," _
                & "RCX5RE," _
                & "RCX6Q," _
                & "RCX6QLQS," _
                & "RCX6RE," _
                & "E1Q," _
                & "E1QLQS," _
                & "E2Q," _
                & "E2QLQS," _
                & "E3Q," _
                & "E3QLQS," _
                & "E4Q," _
                & "E4QLQS," _
                & "E5Q," _
                & "E5QLQS," _
                & "E6Q," _
                & "E6QLQS," _
                & "E7Q," _
                & "E7QLQS," _
                & "E8Q," _
                & "E8QLQS," _
                & "E9Q," _
                & "E9QLQS," _
                & "AlarmeQuitante," _
                & "RegistroEventos," _
                & "RTC," _
                & "RTCSinc," _
                & "IRIGB," _
                & "LedFalha," _
                & "TempoQS," _
                & "TempoQL," _
                & "Modbus," _
                & "Delay485," _
                & "EnderecoModbus," _
                & "VelocidadeModbus," _
                & "ParidadeModbus," _
                & "BitsDadosModbus," _
                & "StopBitsModbus," _
                & "VDCModoISA," _
                & "VDCAtividade," _
                & "VDCSireneInterna," _
                & "VDCFiltro," _
                & "VDCPrescaler," _
                & "VDCTon," _
                & "VDCToff," _
                & "VDCRCX4," _
                & "VDCRCX5," _
                & "VDCRCX6," _
                & "VDCE1," _
                & "VDCE2," _
                & "VDCE3," _
                & "VDCE4," _
                & "VDCE5," _
                & "VDCE6," _
                & "VDCE7," _
                & "VDCE8," _
                & "VDCE9," _
                & "VDCJanelaTeclado," _
                & "VDCHabilitado," _
                & "VACModoISA," _
                & "VACAtividade," _
                & "VACSireneInterna," _
                & "VACFiltro," _
                & "VACPrescaler," _
                & "VACTon," _
                & "VACToff," _
                & "VACRCX4," _
                & "VACRCX5," _
                & "VACRCX6," _
                & "VACE1," _
                & "VACE2," _
                & "VACE3," _
                & "VACE4," _
                & "VACE5," _
                & "VACE6," _
                & "VACE7," _
                & "VACE8," _
                & "VACE9," _
                & "VACJanelaTeclado," _
                & "VACHabilitado " _
                & "from Anunciador where NomeProjeto=@NomeProjeto AND IDAnunciador=@IDAnunciador"
                ' These two are added in the order they appear in the WHERE clause.
                .Parameters.Add(New OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
                ' @IDAnunciador is bound as Integer with the property value as it stands. An
                ' object whose ID was never set asks for ID 0 and ends in the no-row case.
                .Parameters.Add(New OleDbParameter("@IDAnunciador", OleDbType.Integer))
                ' NomeProjeto must name the project the panel belongs to. The same ID under
                ' another project is a different key and is not found.
                .Parameters("@NomeProjeto").Value = NomeProjeto
                .Parameters("@IDAnunciador").Value = IDAnunciador
                ' Attaching the command to the adapter is what lets Fill run this SQL with the
                ' same bound keys.
                dadAnunciador.SelectCommand = cmdBuscarAnunciador
                cnxAnunciador.Open()
                .ExecuteNonQuery()
                cnxAnunciador.Close()
                ' Fill opens the connection itself when it finds it closed, and closes it again
                ' when done. It fills the table named Anunciador inside the typed dataset.
                dadAnunciador.Fill(dsAnunciadores, "Anunciador")
                ' Only the first row is used; if the key matched more than one row, the others are
                ' ignored. An empty result throws IndexOutOfRangeException here, which lands in
                ' the Catch.
                rowAnunciador = dsAnunciadores.Tables("Anunciador").Rows(0)
                ' Each read uses the column name, so a column renamed in the table but not here
                ' fails at this point with an exception.
                NomeAnunciador = CStr(rowAnunciador("NomeAnunciador"))
                Modelo = CStr(rowAnunciador("Modelo"))
                ' CInt accepts whatever numeric type the column returns. A stored fraction would
                ' be rounded to the nearest whole number, with halves going to the even one, so
                ' 3.5 loads as 4.
                QtdePontos = CInt(rowAnunciador("QtdePontos"))
                Formacao = CStr(rowAnunciador("Formacao"))
                FormacaoV = CInt(rowAnunciador("FormacaoV"))
                FormacaoH = CInt(rowAnunciador("FormacaoH"))
                ConfigTeclado = CInt(rowAnunciador("ConfigTeclado"))
                SLAutomatica = CInt(rowAnunciador("SLAutomatica"))
                SLSimultanea = CInt(rowAnunciador("SLSimultanea"))
                TesteLuminoso = CInt(rowAnunciador("TesteLuminoso"))
                TesteFuncional = CInt(rowAnunciador("TesteFuncional"))
                TesteLuminosoSonoro = CInt(rowAnunciador("TesteLuminosoSonoro"))
                SleepSonoro = CInt(rowAnunciador("SleepSonoro"))
                SleepLuminoso = CInt(rowAnunciador("SleepLuminoso"))
                SleepRemoto = CInt(rowAnunciador("SleepRemoto"))
                SireneInterna = CInt(rowAnunciador("SireneInterna"))
                EntradaLogica = CInt(rowAnunciador("EntradaLogica"))
                MestreSincLeds = CInt(rowAnunciador("MestreSincLeds"))
                RCX4Energ = CInt(rowAnunciador("RCX4Energ"))
                RCX5Energ = CInt(rowAnunciador("RCX5Energ"))
                RCX6Energ = CInt(rowAnunciador("RCX6Energ"))
                E1Energ = CInt(rowAnunciador("E1Energ"))
                E2Energ = CInt(rowAnunciador("E2Energ"))
                E3Energ = CInt(rowAnunciador("E3Energ"))
                E4Energ = CInt(rowAnunciador("E4Energ"))
                E5Energ = CInt(rowAnunciador("E5Energ"))
                E6Energ = CInt(rowAnunciador("E6Energ"))
                E7Energ = CInt(rowAnunciador("E7Energ"))
                E8Energ = CInt(rowAnunciador("E8Energ"))
                E9Energ = CInt(rowAnunciador("E9Energ"))
                RCX4Q = CInt(rowAnunciador("RCX4Q"))
                RCX4QLQS = CInt(rowAnunciador("RCX4QLQS"))
                RCX4RE = CInt(rowAnunciador("RCX4RE"))
                RCX5Q = CInt(rowAnunciador("RCX5Q"))
                RCX5QLQS = CInt(rowAnunciador("RCX5QLQS"))
                RCX5RE = CInt(rowAnunciador("RCX5RE"))
                RCX6Q = CInt(rowAnunciador("RCX6Q"))
                RCX6QLQS = CInt(rowAnunciador("RCX6QLQS"))
                RCX6RE = CInt(rowAnunciador("RCX6RE"))
                E1Q = CInt(rowAnunciador("E1Q"))
                E1QLQS = CInt(rowAnunciador("E1QLQS"))
                E2Q = CInt(rowAnunciador("E2Q"))
                E2QLQS = CInt(rowAnunciador("E2QLQS"))
                E3Q = CInt(rowAnunciador("E3Q"))
                E3QLQS = CInt(rowAnunciador("E3QLQS"))
                E4Q = CInt(rowAnunciador("E4Q"))
                E4QLQS = CInt(rowAnunciador("E4QLQS"))
                E5Q = CInt(rowAnunciador("E5Q"))
                E5QLQS = CInt(rowAnunciador("E5QLQS"))
                E6Q = CInt(rowAnunciador("E6Q"))
                E6QLQS = CInt(rowAnunciador("E6QLQS"))
                E7Q = CInt(rowAnunciador("E7Q"))
                E7QLQS = CInt(rowAnunciador("E7QLQS"))
                E8Q = CInt(rowAnunciador("E8Q"))
                E8QLQS = CInt(rowAnunciador("E8QLQS"))
                E9Q = CInt(rowAnunciador("E9Q"))
                E9QLQS = CInt(rowAnunciador("E9QLQS"))
                AlarmeQuitante = CInt(rowAnunciador("AlarmeQuitante"))
                RegistroEventos = CInt(rowAnunciador("RegistroEventos"))
                RTC = CInt(rowAnunciador("RTC"))
                RTCSinc = CInt(rowAnunciador("RTCSinc"))
                IRIGB = CInt(rowAnunciador("IRIGB"))
                LedFalha = CInt(rowAnunciador("LedFalha"))
                ' The Double settings are read with CDbl. Reading them with CInt would round away
                ' the fraction, for example 2.5 would become 2.
                TempoQS = CDbl(rowAnunciador("TempoQS"))
                ' Read straight after TempoQS. These two reads, plus the VDCFiltro and VACFiltro
                ' reads below, are the four CDbl calls in this method.
                TempoQL = CDbl(rowAnunciador("TempoQL"))
                Modbus = CInt(rowAnunciador("Modbus"))
                Delay485 = CInt(rowAnunciador("Delay485"))
                EnderecoModbus = CInt(rowAnunciador("EnderecoModbus"))
                VelocidadeModbus = CInt(rowAnunciador("VelocidadeModbus"))
                ParidadeModbus = CInt(rowAnunciador("ParidadeModbus"))
                BitsDadosModbus = CInt(rowAnunciador("BitsDadosModbus"))
                StopBitsModbus = CInt(rowAnunciador("StopBitsModbus"))
                VDCModoISA = CInt(rowAnunciador("VDCModoISA"))
                VDCAtividade = CInt(rowAnunciador("VDCAtividade"))
                VDCSireneInterna = CInt(rowAnunciador("VDCSireneInterna"))
                ' The only CDbl inside the VDC block. If this column holds NULL, the conversion
                ' throws here, and the VDC and VAC values after it are not loaded.
                VDCFiltro = CDbl(rowAnunciador("VDCFiltro"))
                VDCPrescaler = CInt(rowAnunciador("VDCPrescaler"))
                VDCTon = CInt(rowAnunciador("VDCTon"))
                VDCToff = CInt(rowAnunciador("VDCToff"))
                VDCRCX4 = CInt(rowAnunciador("VDCRCX4"))
                VDCRCX5 = CInt(rowAnunciador("VDCRCX5"))
                VDCRCX6 = CInt(rowAnunciador("VDCRCX6"))
                VDCE1 = CInt(rowAnunciador("VDCE1"))
                VDCE2 = CInt(rowAnunciador("VDCE2"))
                VDCE3 = CInt(rowAnunciador("VDCE3"))
                VDCE4 = CInt(rowAnunciador("VDCE4"))
                VDCE5 = CInt(rowAnunciador("VDCE5"))
                VDCE6 = CInt(rowAnunciador("VDCE6"))
                VDCE7 = CInt(rowAnunciador("VDCE7"))
                VDCE8 = CInt(rowAnunciador("VDCE8"))
                VDCE9 = CInt(rowAnunciador("VDCE9"))
                VDCJanelaTeclado = CInt(rowAnunciador("VDCJanelaTeclado"))
                VDCHabilitado = CInt(rowAnunciador("VDCHabilitado"))
                ' The VAC reads repeat the VDC reads with the prefix changed, including the CDbl
                ' for VACFiltro.
                VACModoISA = CInt(rowAnunciador("VACModoISA"))
                VACAtividade = CInt(rowAnunciador("VACAtividade"))
                VACSireneInterna = CInt(rowAnunciador("VACSireneInterna"))
                VACFiltro = CDbl(rowAnunciador("VACFiltro"))
                VACPrescaler = CInt(rowAnunciador("VACPrescaler"))
                VACTon = CInt(rowAnunciador("VACTon"))
                VACToff = CInt(rowAnunciador("VACToff"))
                VACRCX4 = CInt(rowAnunciador("VACRCX4"))
                VACRCX5 = CInt(rowAnunciador("VACRCX5"))
                VACRCX6 = CInt(rowAnunciador("VACRCX6"))
                VACE1 = CInt(rowAnunciador("VACE1"))
                VACE2 = CInt(rowAnunciador("VACE2"))
                VACE3 = CInt(rowAnunciador("VACE3"))
                VACE4 = CInt(rowAnunciador("VACE4"))
                VACE5 = CInt(rowAnunciador("VACE5"))
                VACE6 = CInt(rowAnunciador("VACE6"))
                VACE7 = CInt(rowAnunciador("VACE7"))
                VACE8 = CInt(rowAnunciador("VACE8"))
                VACE9 = CInt(rowAnunciador("VACE9"))
                VACJanelaTeclado = CInt(rowAnunciador("VACJanelaTeclado"))
                ' The last read. Reaching the line after it means all 114 settings were copied
                ' from the same row.
                VACHabilitado = CInt(rowAnunciador("VACHabilitado"))
            End With
            ' Set only after every read has succeeded, so a True result means the whole row is now
            ' in the object.
            fcObterAnunciador = True
        Catch exErro As Exception
            ' Message 32 is shared with fcObterIDAnunciador, fcObterPontosAnunciador and
            ' fcVerificaExisteAnunciador, so the dialog text alone does not show which lookup
            ' failed. The stack trace in the log does.
            MsgBox(vetTextosIdioma(32) & " " & exErro.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim objSW As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding)
            objSW.WriteLine(Now & "  -  " & vetTextosIdioma(32) & " " & exErro.ToString)
            objSW.Close()
            fcObterAnunciador = False
        Finally
            cnxAnunciador.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Looks up IDAnunciador by NomeProjeto and NomeAnunciador and stores it in IDAnunciador. If
    ''' several panels of the project share the name, the first row returned wins. With no match,
    ''' Rows(0) throws, IDAnunciador keeps its previous value, and the result is False with message
    ''' 32, the same text as fcObterAnunciador.
    ''' </summary>
    Public Function fcObterIDAnunciador() As Boolean

        Dim cnxAnunciador As New OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
        Dim cmdBuscarAnunciador As New OleDbCommand
        Dim rowAnunciador As DataRow
        ' A plain DataSet is enough because only the IDAnunciador column is read. Fill creates a
        ' table named Anunciador inside it.
        Dim dsAnunciadores As New DataSet
        Dim dadAnunciador As New OleDbDataAdapter
        Try
            With cmdBuscarAnunciador
                .Connection = cnxAnunciador
                .CommandType = CommandType.Text
                .CommandText = "SELECT " _
                & "IDAnunciador " _
                & "from Anunciador where NomeProjeto=@NomeProjeto and NomeAnunciador=@NomeAnunciador"
                ' Bound by position, in the order of the WHERE clause: project first, then panel
                ' name.
                .Parameters.Add(New OleDbParameter("@NomeProjeto", OleDbType.VarChar, 50))
                ' Both keys are declared VarChar here, while the same keys are Char in the other
                ' methods of this class. Both kinds use a size of 50.
                .Parameters.Add(New OleDbParameter("@NomeAnunciador", OleDbType.VarChar, 50))
                .Parameters("@NomeProjeto").Value = NomeProjeto
                .Parameters("@NomeAnunciador").Value = NomeAnunciador
                dadAnunciador.SelectCommand = cmdBuscarAnunciador
                ' There is no explicit Open here. Fill opens the closed connection and closes it
                ' again after reading.
                dadAnunciador.Fill(dsAnunciadores, "Anunciador")
                ' An empty result throws here, before IDAnunciador is assigned.
                rowAnunciador = dsAnunciadores.Tables("Anunciador").Rows(0)
                ' CInt turns the stored ID into the property value. A row whose IDAnunciador is 7
                ' leaves the object with IDAnunciador 7, ready for fcObterAnunciador,
                ' fcAtualizarAnunciador, fcExcluirAnunciador or fcObterPontosAnunciador.
                IDAnunciador = CInt(rowAnunciador("IDAnunciador"))
            End With
            ' True only after the ID has been assigned, so a caller can go straight on to
            ' fcObterAnunciador when this returns True.
            fcObterIDAnunciador = True
        Catch exErro As Exception
            MsgBox(vetTextosIdioma(32) & " " & exErro.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim objSW As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding)
            objSW.WriteLine(Now & "  -  " & vetTextosIdioma(32) & " " & exErro.ToString)
            objSW.Close()
            fcObterIDAnunciador = False
        End Try
    End Function
    ''' <summary>
    ''' Returns the points of this panel from the Ponto table, sorted by NumPonto, and needs
    ''' NomeProjeto and IDAnunciador to be set. It always returns the dataset. On failure the error
    ''' is shown and logged, and the dataset comes back with whatever Fill put in it, normally
    ''' nothing. An empty result can therefore mean either no points or an error the user has
    ''' already seen.
    ''' </summary>
    Public Function fcObterPontosAnunciador() As DataSet
        ' The same connection text as the Anunciador methods; the Ponto table lives in the same
        ' DBHMBMEC.mdb file.
        Dim cnxPonto As New OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
        Dim cmdObterPontos As New OleDbCommand
        ' An instance of dsPonto, returned to the caller as a DataSet. It exists before any query
        ' runs, so the Catch path also returns an object rather than Nothing.
        Dim dsPontos As New dsPonto
        Dim dadPonto As New OleDbDataAdapter

        ' The command is set up outside the Try, so the error handling below covers only opening,
        ' executing and filling.
        With cmdObterPontos
            .Connection = cnxPonto
            .CommandType = CommandType.Text
            ' These are columns of Ponto. Unlike Anunciador, the per-point settings carry no VDC
            ' or VAC prefix. Consumers read the rows by these column names through the dsPonto
            ' table named Ponto.
            .CommandText = "SELECT " _
            & "NumPonto,ModoISA,Atividade,SireneInterna,Filtro,Prescaler,Ton,Toff,RCX4,RCX5,RCX6," _
            & "E1,E2,E3,E4,E5,E6,E7,E8,E9,EntradaFisica,Tag,Descricao,Cor " _
            & "from Ponto where NomeProjeto=@NomeProjeto And IDAnunciador=@IDAnunciador order by NumPonto"
            ' Bound by position, in the order of the WHERE clause.
            .Parameters.Add(New OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
            ' IDAnunciador is bound as Integer. An object whose ID was never set asks for the
            ' points of ID 0.
            .Parameters.Add(New OleDbParameter("@IDAnunciador", OleDbType.Integer))
            ' The points are found by the pair of keys, project and ID, not by the panel's name.
            ' NomeAnunciador plays no part in this query.
            .Parameters("@NomeProjeto").Value = NomeProjeto
            .Parameters("@IDAnunciador").Value = IDAnunciador
            ' The ORDER BY makes the row order follow NumPonto. Points stored as 3, 1, 2 come back
            ' as 1, 2, 3, and Rows(0) of the Ponto table holds point 1.
            dadPonto.SelectCommand = cmdObterPontos
            Try
                cnxPonto.Open()
                .ExecuteNonQuery()
                cnxPonto.Close()
                ' The table name Ponto must match the name consumers use to read the returned
                ' dataset.
                dadPonto.Fill(dsPontos, "Ponto")
            Catch exErro As Exception
                ' Message 32 again, so this dialog looks the same as a failed panel load.
                MsgBox(vetTextosIdioma(32) & " " & exErro.Message, MsgBoxStyle.Critical, strNomeSoftware)
                Dim objSW As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding)
                ' Unlike the other methods, this log line carries no vetTextosIdioma text, so its
                ' entries show only the time and the exception.
                objSW.WriteLine(Now & "  -  " & exErro.ToString)
                objSW.Close()
            Finally
                ' Disposes the connection on both paths. The Return after the With block runs
                ' after this in either case.
                cnxPonto.Dispose()
            End Try
        End With
        ' Returned whether or not the Try succeeded, so callers receive no error flag.
        Return dsPontos
    End Function
    ''' <summary>
    ''' Tells whether a panel named NomeAnunciador already exists in NomeProjeto. The match is by
    ''' name, not by IDAnunciador. False is also returned after an error (message 32), so False
    ''' alone does not prove the name is free.
    ''' </summary>
    Public Function fcVerificaExisteAnunciador() As Boolean

        ' The same connection text as the other methods, created before the Try so that Finally
        ' can dispose it.
        Dim cnxAnunciador As New OleDbConnection("Provider = MicroSoft.JET.Oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD;Data Source=" & g_DataFilesFolder & "\DBHMBMEC.mdb")
        Dim cmdBuscarAnunciador As New OleDbCommand
        ' Holds the converted count. Its value only decides which Return runs below.
        Dim blnResultado As Boolean
        Try
            blnResultado = False
            With cmdBuscarAnunciador
                .Connection = cnxAnunciador
                .CommandType = CommandType.Text
                .CommandText = "SELECT Count(*) FROM Anunciador WHERE NomeProjeto=@NomeProjeto AND NomeAnunciador=@NomeAnunciador"

                ' Bound by position, in the order of the WHERE clause.
                .Parameters.Add(New OleDbParameter("@NomeProjeto", OleDbType.Char, 50))
                ' Both keys are bound as Char of 50 here, as in the write methods, while
                ' fcObterIDAnunciador binds the same pair as VarChar.
                .Parameters.Add(New OleDbParameter("@NomeAnunciador", OleDbType.Char, 50))

                .Parameters("@NomeProjeto").Value = NomeProjeto
                ' The name is compared as the object currently holds it. The answer is about that
                ' exact name within NomeProjeto, whatever the object's IDAnunciador is.
                .Parameters("@NomeAnunciador").Value = NomeAnunciador

                ' Opened explicitly because ExecuteScalar, unlike Fill, does not open a closed
                ' connection itself.
                cnxAnunciador.Open()
                ' Count(*) comes back as a number, and CBool turns any nonzero count into True.
                ' For example, 0 gives False, 1 gives True, and 2 panels with the same name also
                ' give True.
                blnResultado = CBool(.ExecuteScalar)
                ' Close runs before the Return below, and Finally then disposes the connection on
                ' the way out.
                cnxAnunciador.Close()
                ' The If only maps the converted count onto two Return statements. A count of 3,
                ' for example, becomes True and returns True.
                If blnResultado Then
                    Return True
                Else
                    Return False
                End If
            End With
        Catch exErro As Exception
            MsgBox(vetTextosIdioma(32) & " " & exErro.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim objSW As New StreamWriter(g_DataFilesFolder & "\error.log", True, New UnicodeEncoding)
            objSW.WriteLine(Now & "  -  " & vetTextosIdioma(32) & " " & exErro.ToString)
            objSW.Close()
            ' The same False as a count of 0. Only the dialog and the log entry tell the two
            ' apart.
            Return False
        Finally
            ' Runs after either Return, so the connection is disposed whether or not the count was
            ' read.
            cnxAnunciador.Dispose()
        End Try
    End Function
End Class
