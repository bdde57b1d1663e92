# Sourced by stubs/start and tests/run: builds the stand-ins, starts them on this machine in the
# background (stopped when the calling script ends), and writes Connection.dat, Register.dat and
# the Export and Import folders beside the program in folder $1.
# Data: $IMEX_DATA (the stand-in SQL Server's database file, the two head offices' folders).
out=$1
export IMEX_DATA=${IMEX_DATA:-/tmp/imexstore} IMEX_HO1=${IMEX_DATA:-/tmp/imexstore}/ho1 IMEX_HO2=${IMEX_DATA:-/tmp/imexstore}/ho2
for p in DatFiles SqlServer HeadOffice; do dotnet build "stubs/$p/$p.vbproj" -nologo -v q > /dev/null; done
mkdir -p "$IMEX_HO1/download" "$IMEX_HO2/download" "$out/Export" "$out/Import"
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 14330 "$IMEX_DATA/store.db" src/Database/ImExStore.sql > "$IMEX_DATA/sqlserver.log" 2>&1 &
pids="$!"
mono stubs/HeadOffice/bin/Debug/net48/HeadOffice.exe 18080 "$IMEX_HO1" > "$IMEX_DATA/ho1.log" 2>&1 &
pids="$pids $!"
mono stubs/HeadOffice/bin/Debug/net48/HeadOffice.exe 18081 "$IMEX_HO2" > "$IMEX_DATA/ho2.log" 2>&1 &
pids="$pids $!"
trap 'kill $pids 2> /dev/null' EXIT
for port in 14330 18080 18081; do
  for i in $(seq 60); do (echo > /dev/tcp/127.0.0.1/$port) 2> /dev/null && break; sleep 0.5; done
done
mono stubs/DatFiles/bin/Debug/net48/DatFiles.exe "$out" "127.0.0.1,14330" sa sa ImExStore 0 "${BRANCH:-B001}"
export MONO_IOMAP=all
