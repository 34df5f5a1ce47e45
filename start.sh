#!/usr/bin/env bash
# Starts a program under Mono from the run folder run/, which stands in for the Windows drive:
# the code's fixed paths (C:\EasyManage\database\, C:\EasyManage\Notices\, C:\EM) are found there as
# run/C:/EasyManage/... under MONO_IOMAP=all. The first start lays the folder out from what ships
# with the code: the database made from its schema, the Export.mdb template, the notice templates,
# and c:\export.mdb, the templates' mail-merge data source that an installed machine keeps beside Word.
# Windows finds C:\EasyManage\Database\ and c:\ whatever their case; links in the run folder do here.
# Database\ is the real folder and database\ the link: Restore Database deletes and remakes Database\.
#   ./start.sh easymanage      EasyManage
#   ./start.sh transfer        TransferOldData
set -e
root=$(cd "$(dirname "$0")" && pwd)
run="$root/run"
shipped="$root/001_EasyManagevb"
mkdir -p "$run/C:/EasyManage/Database" "$run/C:/EasyManage/Notices" "$run/C:/EM"
[ -f "$run/C:/EasyManage/Database/EasyManage6.mdb" ] || sqlite3 "$run/C:/EasyManage/Database/EasyManage6.mdb" < "$shipped/database/EasyManage6.sql"
[ -f "$run/C:/EasyManage/Export.mdb" ] || sqlite3 "$run/C:/EasyManage/Export.mdb" < "$shipped/database/Export.sql"
[ -f "$run/C:/export.mdb" ] || sqlite3 "$run/C:/export.mdb" < "$shipped/database/Export.sql"
ln -sfn Database "$run/C:/EasyManage/database"
ln -sfn C: "$run/c:"
ln -sfn .. "$run/C:/EasyManage/C:"
cp -n "$shipped/Notices/"* "$run/C:/EasyManage/Notices/"
case "${1:-easymanage}" in
  transfer) project=002_TransferOldData/src/TransferOldData.vbproj exe=002_TransferOldData/src/bin/Debug/net48/TransferOldData.exe
            # It runs from the program folder C:\EasyManage, as installed, whose Database\ it fills;
            # there C:\EM and C:\CopyErrors.txt are found through the link C: -> .. (the drive).
            cwd="$run/C:/EasyManage" ;;
  *)        project=001_EasyManagevb/src/EasyManagevb.vbproj exe=001_EasyManagevb/src/bin/Debug/net48/EasyManagevb.exe cwd="$run" ;;
esac
[ -f "$root/$exe" ] || dotnet build "$root/$project" >/dev/null
export MONO_IOMAP=all PATH="$root/stubs:$PATH"
cd "$cwd"
exec mono "$root/$exe"
