#!/bin/sh
# Stand-in for the event dispatcher's start script, the OAComponents template that the
# merge-and-split run copies into OAComponents/<publisher>/ and starts there. It appends a line
# with its arguments to startEventDispatcher.log beside itself, so that a start can be checked;
# it starts no dispatcher.
echo "started $*" >> "$(dirname "$0")/startEventDispatcher.log"
