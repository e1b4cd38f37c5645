SHELL = /bin/bash
# make test: builds everything and runs the tests; make start: the start example (see README.md).
export MONO_IOMAP = all
XUNIT = $(HOME)/.nuget/packages/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe
TESTS = tests/SyviTor.Tests/bin/Debug/net48
START = stubs/Start/bin/Debug/net48

build:
	dotnet build tests/SyviTor.Tests/SyviTor.Tests.vbproj -nologo -v:q
	for d in $(TESTS) $(START); do gcc -shared -fPIC -o $$d/libQLUtil.so stubs/QLUtil/QLUtil.c || exit 1; done

# Mono's Windows Forms are not thread-safe, and the add-in drives its dialogs from several threads:
# a run now and then dies in Mono's painting or stalls, so a failed run is tried again, twice at most.
test: build
	for try in 1 2 3; do \
	  xvfb-run -a mono $(XUNIT) $(TESTS)/SyviTor.Tests.dll -parallel none -noshadow > $(TESTS)/results.txt 2>&1; \
	  status=$$?; grep -E '\[FAIL\]|^      |Total:|SIGSEGV' $(TESTS)/results.txt | grep -v '^      at ' | head -60; \
	  sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' $(TESTS)/results.txt | \
	    awk '{ print $$1 - $$2 - $$3 " passed, " $$2 + $$3 " failed" }'; \
	  [ $$status = 0 ] && exit 0; echo "run $$try failed"; \
	done; exit 1

start: build
	mono $(START)/Start.exe $(if $(MAILBOX),$(abspath $(MAILBOX)))

.PHONY: build test start
