# DendroTools: Regression Modeling, forward stepwise selection of predictors.
# Starting from the intercept-only model, the predictor that most lowers the criterion, AICc
# (regcriterion 1) or BIC (regcriterion 2), is added over the calibration years until none
# lowers it; at least one predictor is selected.
# Reads Regression_RData.txt (Year, predictand, predictors; -99 missing); writes
# Regression_ROutStats.txt: three header lines, then one selected predictor a line.
# Dendro Tools replaces lines 10 to 12 with the calibration years and the criterion.
#
#
calstartyear<-1901
calendyear<-2000
regcriterion<-1
dat<-read.table("Regression_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
dat[dat==-99]<-NA
cal<-na.omit(dat[dat[,1]>=calstartyear & dat[,1]<=calendyear,-1])
score<-function(terms) {
  fit<-lm(reformulate(c("1",sprintf("`%s`",terms)),sprintf("`%s`",names(cal)[1])),data=cal)
  k<-length(coef(fit))+1
  n<-nrow(cal)
  ll<-as.numeric(logLik(fit))
  if (regcriterion==1) -2*ll+2*k+2*k*(k+1)/(n-k-1) else -2*ll+k*log(n)
}
selected<-character(0)
current<-score(selected)
repeat {
  candidates<-setdiff(names(cal)[-1],selected)
  if (length(candidates)==0) break
  scores<-sapply(candidates,function(term) score(c(selected,term)))
  if (min(scores)>=current && length(selected)>0) break
  selected<-c(selected,candidates[which.min(scores)])
  current<-min(scores)
}
writeLines(c("Forward Stepwise Selection","","Selected Predictors",selected),"Regression_ROutStats.txt")
